' Stands in for the Hos.CnDraw report engine: the objects of a form and the shapes drawn on it
' (Hos.CnDraw.CnObject and Hos.CnDraw.Object). Written from its callers (clsCoRep.vb) only.
' All positions and sizes are in 0.01 mm; angles of arcs in 0.01 degree.
Imports System.Collections.Generic
Imports System.Drawing
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo

Namespace Hos.CnDraw

    ''' <summary>Anything placed on a page: a form field or a drawn shape. The rectangle is in 0.01 mm.</summary>
    Public MustInherit Class CnObject
        Public Property StartX() As Integer
        Public Property StartY() As Integer
        Public Property Width() As Integer
        Public Property Height() As Integer

        ''' <summary>Field name (form fields only).</summary>
        Friend Property Name() As String = ""
        ''' <summary>Name of the layer the object belongs to.</summary>
        Friend Property LayerName() As String = ""

        ''' <summary>A copy moved by dx, dy, as it is kept on an output page.</summary>
        Friend Overridable Function CopyMoved(ByVal dx As Integer, ByVal dy As Integer) As CnObject
            Dim c As CnObject = DirectCast(MemberwiseClone(), CnObject)
            c.StartX += dx
            c.StartY += dy
            Return c
        End Function

        ''' <summary>What the object puts on a page when the page is issued (fields give their contents).</summary>
        Friend Overridable Function PageItems(ByVal dx As Integer, ByVal dy As Integer) As IEnumerable(Of CnObject)
            Return New CnObject() {CopyMoved(dx, dy)}
        End Function

        ''' <summary>Empties a field's contents; shapes have none.</summary>
        Friend Overridable Sub ClearContents()
        End Sub
    End Class

End Namespace

Namespace Hos.CnDraw.Object

    ''' <summary>A text in a box, with its font. Also the template clsCoRep keeps its font settings in.</summary>
    Public Class CnText
        Inherits Global.Hos.CnDraw.CnObject

        Public Property Text() As String = ""
        Public Property ZenFontName() As String = "ＭＳ ゴシック"
        Public Property HanFontName() As String = "ＭＳ ゴシック"
        ''' <summary>Character widths and heights in 0.01 mm (full-width and half-width characters).</summary>
        Public Property ZenFontWidth() As Integer = 350
        Public Property HanFontWidth() As Integer = 175
        Public Property ZenFontHeight() As Integer = 350
        Public Property HanFontHeight() As Integer = 350
        Public Property CharacterRatio() As ConCharacterRatio = ConCharacterRatio.conRatio1_2
        Public Property Bold() As Boolean
        Public Property Italic() As Boolean
        Public Property Angle() As ConAngle = ConAngle.conAngle0
        Public Property Direction() As ConDirection = ConDirection.conHorizontal
        Public Property Alignment() As ConAlignment = ConAlignment.conAlignLeftBottom
        Public Property VerticalAlignment() As ConVerticalAlignment = ConVerticalAlignment.conVertAlignCenter
        ''' <summary>Wrap lines at the box width.</summary>
        Public Property AutoLineFeed() As Boolean
        ''' <summary>Make the font smaller until the text fits the box.</summary>
        Public Property ShrinkToFit() As Boolean
        ''' <summary>Draw the box outline.</summary>
        Public Property Frame() As Boolean

        ''' <summary>A plain CnText with this one's text, font and layout, moved by dx, dy.</summary>
        Friend Function AsPlainText(ByVal dx As Integer, ByVal dy As Integer) As CnText
            Dim t As New CnText()
            t.StartX = StartX + dx : t.StartY = StartY + dy : t.Width = Width : t.Height = Height
            t.Text = Text
            t.ZenFontName = ZenFontName : t.HanFontName = HanFontName
            t.ZenFontWidth = ZenFontWidth : t.HanFontWidth = HanFontWidth
            t.ZenFontHeight = ZenFontHeight : t.HanFontHeight = HanFontHeight
            t.CharacterRatio = CharacterRatio
            t.Bold = Bold : t.Italic = Italic
            t.Angle = Angle : t.Direction = Direction
            t.Alignment = Alignment : t.VerticalAlignment = VerticalAlignment
            t.AutoLineFeed = AutoLineFeed : t.ShrinkToFit = ShrinkToFit : t.Frame = Frame
            Return t
        End Function

        Friend Overrides Function CopyMoved(ByVal dx As Integer, ByVal dy As Integer) As Global.Hos.CnDraw.CnObject
            Return AsPlainText(dx, dy)
        End Function
    End Class

    ''' <summary>A one-line data field of a form; its Text is printed in the field's box.</summary>
    Public Class CnDataField
        Inherits CnText

        Friend Overrides Function PageItems(ByVal dx As Integer, ByVal dy As Integer) As IEnumerable(Of Global.Hos.CnDraw.CnObject)
            If String.IsNullOrEmpty(Text) Then Return New Global.Hos.CnDraw.CnObject() {}
            Return New Global.Hos.CnDraw.CnObject() {AsPlainText(dx, dy)}
        End Function

        Friend Overrides Sub ClearContents()
            Text = ""
        End Sub
    End Class

    ''' <summary>A multi-line text field of a form; its Text wraps inside the field's box.</summary>
    Public Class CnTextField
        Inherits CnDataField
    End Class

    ''' <summary>A table field of a form: columns and rows of cells, each a CnText.</summary>
    Public Class CnListField
        Inherits Global.Hos.CnDraw.CnObject

        Private mColumns() As Integer = New Integer() {}
        Private mRows() As Integer = New Integer() {}
        Private mCells(,) As CnText

        ''' <summary>Column widths in 0.01 mm.</summary>
        Public ReadOnly Property Columns() As Integer()
            Get
                Return mColumns
            End Get
        End Property

        ''' <summary>Row heights in 0.01 mm.</summary>
        Public ReadOnly Property Rows() As Integer()
            Get
                Return mRows
            End Get
        End Property

        ''' <summary>The cell at a 0-based column and row; CnException outside the table.</summary>
        Public ReadOnly Property ListCell(ByVal column As Short, ByVal row As Short) As CnText
            Get
                If column < 0 OrElse column >= mColumns.Length OrElse row < 0 OrElse row >= mRows.Length Then
                    Throw New CnException("一覧フィールドのセルが範囲外です: " & column & "," & row)
                End If
                Return mCells(column, row)
            End Get
        End Property

        ''' <summary>Sets the table layout; every cell takes the font and alignment of the template.</summary>
        Friend Sub SetLayout(ByVal columns() As Integer, ByVal rows() As Integer, ByVal template As CnText)
            mColumns = columns
            mRows = rows
            ReDim mCells(columns.Length - 1, rows.Length - 1)
            Dim y As Integer = 0
            For r As Integer = 0 To rows.Length - 1
                Dim x As Integer = 0
                For c As Integer = 0 To columns.Length - 1
                    Dim cell As CnText = template.AsPlainText(0, 0)
                    cell.StartX = x : cell.StartY = y : cell.Width = columns(c) : cell.Height = rows(r)
                    cell.Text = ""
                    mCells(c, r) = cell
                    x += columns(c)
                Next
                y += rows(r)
            Next
        End Sub

        Friend Overrides Function PageItems(ByVal dx As Integer, ByVal dy As Integer) As IEnumerable(Of Global.Hos.CnDraw.CnObject)
            Dim items As New List(Of Global.Hos.CnDraw.CnObject)
            If mCells Is Nothing Then Return items
            For Each cell As CnText In mCells
                If Not String.IsNullOrEmpty(cell.Text) Then items.Add(cell.AsPlainText(StartX + dx, StartY + dy))
            Next
            Return items
        End Function

        Friend Overrides Sub ClearContents()
            If mCells Is Nothing Then Return
            For Each cell As CnText In mCells
                cell.Text = ""
            Next
        End Sub
    End Class

    ''' <summary>An image field of a form: LoadDataFile puts an image file into the field's box.</summary>
    Public Class CnImageField
        Inherits Global.Hos.CnDraw.CnObject

        Private mFile As String = ""

        ''' <summary>Uses the image file for this field; CnException when it cannot be read as an image.</summary>
        Public Sub LoadDataFile(ByVal fileName As String)
            Try
                Using bmp As New Bitmap(fileName)
                End Using
            Catch ex As Exception
                Throw New CnException("イメージファイルを読めません: " & fileName, ex)
            End Try
            mFile = fileName
        End Sub

        Friend Overrides Function PageItems(ByVal dx As Integer, ByVal dy As Integer) As IEnumerable(Of Global.Hos.CnDraw.CnObject)
            If mFile = "" Then Return New Global.Hos.CnDraw.CnObject() {}
            Dim img As New CnImage(mFile, New Point(StartX + dx, StartY + dy), New Size(Width, Height))
            img.KeepAspect = True
            Return New Global.Hos.CnDraw.CnObject() {img}
        End Function

        Friend Overrides Sub ClearContents()
            mFile = ""
        End Sub
    End Class

    ''' <summary>A straight line from (StartX, StartY) to (StartX + Width, StartY + Height).</summary>
    Public Class CnLine
        Inherits Global.Hos.CnDraw.CnObject

        Public Sub New(ByVal fromX As Integer, ByVal fromY As Integer, ByVal toX As Integer, ByVal toY As Integer)
            StartX = fromX : StartY = fromY : Width = toX - fromX : Height = toY - fromY
        End Sub

        Public Property LineStyle() As ConLineStyle = ConLineStyle.conLineSolid
        ''' <summary>Line width in 0.01 mm.</summary>
        Public Property LineWidth() As Integer = 1
        Public Property Transparent() As Boolean = True
    End Class

    ''' <summary>A closed shape (box, ellipse, arc): its fill and outline.</summary>
    Public MustInherit Class CnShape
        Inherits Global.Hos.CnDraw.CnObject

        Public Property FillPattern() As ConFillPattern = ConFillPattern.conPatternNoFill
        Public Property LineStyle() As ConLineStyle = ConLineStyle.conLineSolid
        ''' <summary>Line width in 0.01 mm.</summary>
        Public Property LineWidth() As Integer = 1
        ''' <summary>False paints the inside white before the pattern.</summary>
        Public Property Transparent() As Boolean = True
        ''' <summary>Draw the outline.</summary>
        Public Property Frame() As Boolean = True
    End Class

    ''' <summary>A rectangle, optionally with rounded corners (Round: corner radius in 0.01 mm).</summary>
    Public Class CnBox
        Inherits CnShape

        Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal round As Integer)
            StartX = x : StartY = y : Width = w : Height = h : Me.Round = round
        End Sub

        Friend Property Round() As Integer
    End Class

    ''' <summary>An ellipse given by its center and radii.</summary>
    Public Class CnCircle
        Inherits CnShape

        Public Sub New(ByVal centerX As Integer, ByVal centerY As Integer, ByVal radiusX As Integer, ByVal radiusY As Integer)
            StartX = centerX - radiusX : StartY = centerY - radiusY : Width = 2 * radiusX : Height = 2 * radiusY
        End Sub

    End Class

    ''' <summary>
    ''' An elliptic arc, chord or pie. Angles are in 0.01 degree, measured like Math.Atan2 on the
    ''' page (0 = right, 9000 = down); the arc runs from StartAngle to EndAngle counter-clockwise as
    ''' seen on the page, and equal angles give the whole ellipse.
    ''' </summary>
    Public Class CnArc
        Inherits CnShape

        Public Sub New(ByVal arcType As ConArcType)
            Me.ArcType = arcType
        End Sub

        Friend Property ArcType() As ConArcType
        Public Property CenterX() As Integer
        Public Property CenterY() As Integer
        Public Property RadiusX() As Integer
        Public Property RadiusY() As Integer
        Public Property StartAngle() As Integer
        Public Property EndAngle() As Integer

        Friend Overrides Function CopyMoved(ByVal dx As Integer, ByVal dy As Integer) As Global.Hos.CnDraw.CnObject
            Dim c As CnArc = DirectCast(MyBase.CopyMoved(dx, dy), CnArc)
            c.CenterX += dx
            c.CenterY += dy
            Return c
        End Function
    End Class

    ''' <summary>An image file drawn into a rectangle (position and size in 0.01 mm).</summary>
    Public Class CnImage
        Inherits Global.Hos.CnDraw.CnObject

        Public Sub New(ByVal fileName As String, ByVal start As Point, ByVal size As Size)
            Me.FileName = fileName
            StartX = start.X : StartY = start.Y : Width = size.Width : Height = size.Height
        End Sub

        Friend Property FileName() As String
        ''' <summary>Fit inside the rectangle keeping the image's proportions (image fields).</summary>
        Friend Property KeepAspect() As Boolean
        Public Property Visible() As Boolean = True

        Friend Overrides Function PageItems(ByVal dx As Integer, ByVal dy As Integer) As IEnumerable(Of Global.Hos.CnDraw.CnObject)
            If Not Visible Then Return New Global.Hos.CnDraw.CnObject() {}
            Return MyBase.PageItems(dx, dy)
        End Function
    End Class

End Namespace

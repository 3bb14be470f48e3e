' Stand-in for the FarPoint Spread grid control: the grid control itself.
' It draws the first sheet (corner, column header, row header, data cells with back colours and
' borders), raises CellClick / SelectionChanging for mouse clicks and drags, and lets the user
' drag a column border in the column header (ColumnWidthChanged on release).
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>The sheets shown by a grid.</summary>
    Public Class SheetViewCollection
        Private ReadOnly mOwner As FpSpread
        Private ReadOnly mItems As New List(Of SheetView)

        Friend Sub New(ByVal owner As FpSpread)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal sheets As SheetView())
            For Each s As SheetView In sheets
                s.Owner = mOwner
                mItems.Add(s)
            Next
            mOwner.SheetChanged()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SheetView
            Get
                Return mItems(index)
            End Get
        End Property
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event SelectionChanging As EventHandler(Of SelectionChangingEventArgs)
        Public Event ColumnWidthChanged As EventHandler(Of ColumnWidthChangedEventArgs)

        ' How far (in pixels) either side of a column's right border line a drag can start.
        Private Const RESIZE_GRIP As Integer = 2

        Private ReadOnly mSheets As SheetViewCollection
        Private mSkin As New SpreadSkin
        Private mFocusRenderer As DefaultFocusIndicatorRenderer
        Private mBorderStyle As BorderStyle = BorderStyle.None
        Private mHorizontalScrollBarPolicy As ScrollBarPolicy = ScrollBarPolicy.Never
        Private mVerticalScrollBarPolicy As ScrollBarPolicy = ScrollBarPolicy.Never
        Private mSelectionBlockOptions As SelectionBlockOptions = SelectionBlockOptions.Cells
        Private ReadOnly mCursors As New Dictionary(Of CursorType, Cursor)

        ' Mouse state: a press on a cell, or a column border being dragged.
        Private mPressed As Boolean
        Private mDownHit As HitInfo
        Private mLastRow As Integer
        Private mLastColumn As Integer
        Private mLeftPressedCell As Boolean
        Private mResizeColumn As Integer = -1
        Private mResizeStartX As Integer
        Private mResizeStartWidth As Integer

        Public Sub New()
            mSheets = New SheetViewCollection(Me)
            mCursors(CursorType.Normal) = Cursors.Default
            mCursors(CursorType.ColumnResize) = Cursors.SizeWE
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

#Region "Properties"
        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return mSheets
            End Get
        End Property

        ''' <summary>The skin last given to the grid (kept only).</summary>
        Public Property Skin As SpreadSkin
            Get
                Return mSkin
            End Get
            Set(ByVal value As SpreadSkin)
                mSkin = value
            End Set
        End Property

        ''' <summary>
        ''' The renderer is only stored and never used in painting, so this stub draws no focus
        ''' indicator. The real Spread control draws the focused cell's indicator with the renderer
        ''' it is given.
        ''' </summary>
        Public Property FocusRenderer As DefaultFocusIndicatorRenderer
            Get
                Return mFocusRenderer
            End Get
            Set(ByVal value As DefaultFocusIndicatorRenderer)
                mFocusRenderer = value
            End Set
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                mBorderStyle = value
                Invalidate()
            End Set
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return mHorizontalScrollBarPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                mHorizontalScrollBarPolicy = value
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return mVerticalScrollBarPolicy
            End Get
            Set(ByVal value As ScrollBarPolicy)
                mVerticalScrollBarPolicy = value
            End Set
        End Property

        ''' <summary>
        ''' The option is only stored. This stub keeps no selection and draws none, whereas in the
        ''' real control it decides what a drag selects: cells, rows, columns or the whole sheet.
        ''' </summary>
        Public Property SelectionBlockOptions As SelectionBlockOptions
            Get
                Return mSelectionBlockOptions
            End Get
            Set(ByVal value As SelectionBlockOptions)
                mSelectionBlockOptions = value
            End Set
        End Property

        ''' <summary>Replaces the pointer shown in the given situation.</summary>
        Public Sub SetCursor(ByVal type As CursorType, ByVal cursor As Cursor)
            mCursors(type) = cursor
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Friend Sub SheetChanged()
            Invalidate()
        End Sub
#End Region

#Region "Geometry"
        ' Pixel positions of everything on screen, worked out from the first sheet.
        Private Class Geometry
            Public Sheet As SheetView
            Public ColLeft As Integer(), ColWidth As Integer()         ' data columns
            Public RowTop As Integer(), RowHeight As Integer()          ' data rows
            Public HdrRowTop As Integer(), HdrRowHeight As Integer()    ' column header rows
            Public HdrColLeft As Integer(), HdrColWidth As Integer()    ' row header columns
            Public OriginX As Integer, OriginY As Integer
            Public DataLeft As Integer, DataTop As Integer
            Public DataRight As Integer, DataBottom As Integer
        End Class

        Private Function BorderSize() As Integer
            Select Case mBorderStyle
                Case BorderStyle.FixedSingle
                    Return 1
                Case BorderStyle.Fixed3D
                    Return 2
                Case Else
                    Return 0
            End Select
        End Function

        ' Lays out sizes one after another from a start position; returns the end position.
        Private Shared Function Place(ByVal start As Integer, ByVal sizes As Integer(), ByRef starts As Integer()) As Integer
            ReDim starts(sizes.Length - 1)
            Dim p As Integer = start
            For i As Integer = 0 To sizes.Length - 1
                starts(i) = p
                p += sizes(i)
            Next
            Return p
        End Function

        ' The pixel sizes of rows or columns, in order.
        Private Shared Function Sizes(Of T As SheetLine)(ByVal lines As SheetLineCollection(Of T)) As Integer()
            Dim result(lines.Count - 1) As Integer
            For i As Integer = 0 To lines.Count - 1
                result(i) = lines(i).PixelSize
            Next
            Return result
        End Function

        Private Function MakeGeometry() As Geometry
            If mSheets.Count = 0 Then Return Nothing
            ' Only the first sheet is laid out, and it starts at the top-left corner with no
            ' scroll offset. The real control shows its active sheet and can scroll it.
            Dim s As SheetView = mSheets(0)
            Dim geo As New Geometry
            geo.Sheet = s
            geo.OriginX = BorderSize()
            geo.OriginY = BorderSize()

            geo.HdrColWidth = Sizes(s.RowHeader.Columns)
            geo.DataLeft = Place(geo.OriginX, geo.HdrColWidth, geo.HdrColLeft)
            geo.HdrRowHeight = Sizes(s.ColumnHeader.Rows)
            geo.DataTop = Place(geo.OriginY, geo.HdrRowHeight, geo.HdrRowTop)
            geo.ColWidth = Sizes(s.Columns)
            geo.DataRight = Place(geo.DataLeft, geo.ColWidth, geo.ColLeft)
            geo.RowHeight = Sizes(s.Rows)
            geo.DataBottom = Place(geo.DataTop, geo.RowHeight, geo.RowTop)
            Return geo
        End Function

        ' Index of the band (row or column) that contains position p, or -1.
        Private Shared Function IndexAt(ByVal p As Integer, ByVal starts As Integer(), ByVal sizes As Integer()) As Integer
            For i As Integer = 0 To starts.Length - 1
                If p >= starts(i) AndAlso p < starts(i) + sizes(i) Then Return i
            Next
            Return -1
        End Function
#End Region

#Region "Painting"
        Private Enum AreaKind
            Data
            ColumnHeader
            RowHeader
            Corner
        End Enum

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)

            Dim geo As Geometry = MakeGeometry()
            If geo IsNot Nothing Then
                Dim s As SheetView = geo.Sheet
                Dim inner As New Rectangle(geo.OriginX, geo.OriginY,
                                           Math.Max(0, ClientSize.Width - 2 * geo.OriginX),
                                           Math.Max(0, ClientSize.Height - 2 * geo.OriginY))
                Dim state As Drawing2D.GraphicsState = g.Save()
                g.SetClip(inner, Drawing2D.CombineMode.Intersect)

                ' Corner above the row header.
                Dim corner As New Rectangle(geo.OriginX, geo.OriginY, geo.DataLeft - geo.OriginX, geo.DataTop - geo.OriginY)
                If corner.Width > 0 AndAlso corner.Height > 0 Then
                    PaintCell(g, corner, Nothing, "", s.SheetCornerStyle, AreaKind.Corner, Nothing)
                End If

                PaintArea(g, e.ClipRectangle, geo, s.ColumnHeader.Cells, s.ColumnHeader.DefaultStyle, AreaKind.ColumnHeader,
                          geo.HdrRowTop, geo.HdrRowHeight, geo.ColLeft, geo.ColWidth)
                PaintArea(g, e.ClipRectangle, geo, s.RowHeader.Cells, s.RowHeader.DefaultStyle, AreaKind.RowHeader,
                          geo.RowTop, geo.RowHeight, geo.HdrColLeft, geo.HdrColWidth)
                PaintArea(g, e.ClipRectangle, geo, s.Cells, s.DefaultStyle, AreaKind.Data,
                          geo.RowTop, geo.RowHeight, geo.ColLeft, geo.ColWidth)

                g.Restore(state)
            End If

            Select Case mBorderStyle
                Case BorderStyle.FixedSingle
                    ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.WindowFrame, ButtonBorderStyle.Solid)
                Case BorderStyle.Fixed3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End Select

            MyBase.OnPaint(e)
        End Sub

        ' Paints one area cell by cell. A cell with RowSpan > 1 is drawn once over its rows and
        ' the cells it covers are skipped.
        Private Sub PaintArea(ByVal g As Graphics, ByVal clip As Rectangle, ByVal geo As Geometry,
                              ByVal cells As CellCollection, ByVal style As NamedStyle, ByVal kind As AreaKind,
                              ByVal rowTop As Integer(), ByVal rowHeight As Integer(),
                              ByVal colLeft As Integer(), ByVal colWidth As Integer())
            Dim covered As New HashSet(Of Long)
            For r As Integer = 0 To rowTop.Length - 1
                For c As Integer = 0 To colLeft.Length - 1
                    If covered.Contains(CLng(r) * colLeft.Length + c) Then Continue For
                    Dim d As CellData = cells.Find(r, c)
                    Dim h As Integer = rowHeight(r)
                    If d IsNot Nothing AndAlso d.RowSpan > 1 Then
                        For k As Integer = 1 To Math.Min(d.RowSpan, rowTop.Length - r) - 1
                            covered.Add(CLng(r + k) * colLeft.Length + c)
                            h += rowHeight(r + k)
                        Next
                    End If
                    Dim rc As New Rectangle(colLeft(c), rowTop(r), colWidth(c), h)
                    If rc.Width <= 0 OrElse rc.Height <= 0 OrElse Not rc.IntersectsWith(clip) Then Continue For

                    Dim text As String = ""
                    If d IsNot Nothing AndAlso d.Value IsNot Nothing Then text = d.Value.ToString()
                    If text = "" AndAlso kind = AreaKind.ColumnHeader AndAlso r = rowTop.Length - 1 Then
                        text = geo.Sheet.Columns(c).Label
                    End If
                    Dim rowBorder As FarPoint.Win.Border = Nothing
                    If kind = AreaKind.Data Then rowBorder = geo.Sheet.Rows(r).Border
                    PaintCell(g, rc, d, text, style, kind, rowBorder)
                Next
            Next
        End Sub

        ' Paints one cell: back colour, text, border. Settings on the cell win over the area's
        ' default style, which wins over the built-in defaults.
        Private Sub PaintCell(ByVal g As Graphics, ByVal rc As Rectangle, ByVal d As CellData, ByVal text As String,
                              ByVal style As NamedStyle, ByVal kind As AreaKind, ByVal rowBorder As FarPoint.Win.Border)
            Dim isData As Boolean = (kind = AreaKind.Data)

            Dim back As Color = If(isData, SystemColors.Window, SystemColors.Control)
            If Not style.BackColor.IsEmpty Then back = style.BackColor
            If d IsNot Nothing AndAlso Not d.BackColor.IsEmpty Then back = d.BackColor
            Using br As New SolidBrush(back)
                g.FillRectangle(br, rc)
            End Using

            If text <> "" Then
                Dim fore As Color = If(isData, SystemColors.WindowText, SystemColors.ControlText)
                If Not style.ForeColor.IsEmpty Then fore = style.ForeColor
                Dim fnt As Font = If(style.Font, Font)

                Dim hAlign As CellHorizontalAlignment = If(isData, CellHorizontalAlignment.Left, CellHorizontalAlignment.Center)
                If style.mHAlign.HasValue Then hAlign = style.mHAlign.Value
                Dim vAlign As CellVerticalAlignment = CellVerticalAlignment.Center
                If style.mVAlign.HasValue Then vAlign = style.mVAlign.Value
                Dim cellKind As Object = style.CellType
                If d IsNot Nothing Then
                    If d.HAlign.HasValue Then hAlign = d.HAlign.Value
                    If d.VAlign.HasValue Then vAlign = d.VAlign.Value
                    If d.CellType IsNot Nothing Then cellKind = d.CellType
                End If

                Dim wrap As Boolean = False
                Dim textType As TextCellType = TryCast(cellKind, TextCellType)
                If textType IsNot Nothing Then
                    wrap = textType.WordWrap
                    If Not textType.Multiline Then
                        text = text.Replace(ControlChars.CrLf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.Lf, " ")
                    End If
                End If

                Using sf As New StringFormat
                    sf.Alignment = If(hAlign = CellHorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Near)
                    Select Case vAlign
                        Case CellVerticalAlignment.Top
                            sf.LineAlignment = StringAlignment.Near
                        Case CellVerticalAlignment.Bottom
                            sf.LineAlignment = StringAlignment.Far
                        Case Else
                            sf.LineAlignment = StringAlignment.Center
                    End Select
                    If Not wrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    Dim state As Drawing2D.GraphicsState = g.Save()
                    g.SetClip(rc, Drawing2D.CombineMode.Intersect)
                    Using br As New SolidBrush(fore)
                        g.DrawString(text, fnt, br, New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 4, rc.Height - 2), sf)
                    End Using
                    g.Restore(state)
                End Using
            End If

            Dim b As FarPoint.Win.Border = If(rowBorder, style.Border)
            If b IsNot Nothing Then
                b.Paint(g, rc)
            ElseIf Not isData Then
                ' Headers without a border of their own still get a separating line.
                Using pen As New Pen(SystemColors.ControlDark)
                    g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                    g.DrawLine(pen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                End Using
            End If
        End Sub
#End Region

#Region "Mouse"
        Private Enum HitArea
            None
            Corner
            ColumnHeader
            RowHeader
            Data
        End Enum

        Private Structure HitInfo
            Public Area As HitArea
            Public Row As Integer
            Public Column As Integer
        End Structure

        Private Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitInfo
            Dim hit As New HitInfo With {.Area = HitArea.None, .Row = -1, .Column = -1}
            Dim geo As Geometry = MakeGeometry()
            If geo Is Nothing Then Return hit

            Dim hdrRow As Integer = IndexAt(y, geo.HdrRowTop, geo.HdrRowHeight)
            Dim row As Integer = IndexAt(y, geo.RowTop, geo.RowHeight)
            Dim hdrCol As Integer = IndexAt(x, geo.HdrColLeft, geo.HdrColWidth)
            Dim col As Integer = IndexAt(x, geo.ColLeft, geo.ColWidth)

            If hdrRow >= 0 AndAlso col >= 0 Then
                hit.Area = HitArea.ColumnHeader : hit.Row = hdrRow : hit.Column = col
            ElseIf hdrRow >= 0 AndAlso hdrCol >= 0 Then
                hit.Area = HitArea.Corner : hit.Row = hdrRow : hit.Column = hdrCol
            ElseIf row >= 0 AndAlso col >= 0 Then
                hit.Area = HitArea.Data : hit.Row = row : hit.Column = col
            ElseIf row >= 0 AndAlso hdrCol >= 0 Then
                hit.Area = HitArea.RowHeader : hit.Row = row : hit.Column = hdrCol
            End If
            Return hit
        End Function

        ' The data column whose right border (in the column header) is under the pointer and
        ' may be dragged, or -1. Of several borders in reach the nearest wins; on a tie the
        ' later column, so that a column of width 0 can be pulled open again.
        Private Function ResizeHitTest(ByVal x As Integer, ByVal y As Integer) As Integer
            Dim geo As Geometry = MakeGeometry()
            If geo Is Nothing OrElse y < geo.OriginY OrElse y >= geo.DataTop Then Return -1
            Dim best As Integer = -1
            Dim bestDist As Integer = RESIZE_GRIP + 1
            For c As Integer = 0 To geo.ColLeft.Length - 1
                If Not geo.Sheet.Columns(c).Resizable Then Continue For
                Dim line As Integer = geo.ColLeft(c) + geo.ColWidth(c) - 1
                Dim dist As Integer = Math.Abs(x - line)
                If dist <= bestDist Then
                    best = c
                    bestDist = dist
                End If
            Next
            Return best
        End Function

        Private Sub ShowCursor(ByVal type As CursorType)
            Dim cur As Cursor = mCursors(type)
            If Cursor IsNot cur Then Cursor = cur
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Exit Sub
            If CanFocus Then Focus()

            Dim col As Integer = ResizeHitTest(e.X, e.Y)
            If col >= 0 Then
                mResizeColumn = col
                mResizeStartX = e.X
                mResizeStartWidth = mSheets(0).GetColumnWidth(col)
                Capture = True
                Exit Sub
            End If

            mDownHit = HitTest(e.X, e.Y)
            mPressed = False
            If mDownHit.Area = HitArea.None Then Exit Sub
            mPressed = True
            mLeftPressedCell = False
            mLastRow = mDownHit.Row
            mLastColumn = mDownHit.Column
            Capture = True
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)

            If mResizeColumn >= 0 Then
                Dim w As Integer = Math.Max(0, mResizeStartWidth + e.X - mResizeStartX)
                If w <> mSheets(0).GetColumnWidth(mResizeColumn) Then mSheets(0).SetColumnWidth(mResizeColumn, w)
                Exit Sub
            End If

            If mPressed Then
                If mDownHit.Area <> HitArea.Data Then Exit Sub
                Dim hit As HitInfo = HitTest(e.X, e.Y)
                If hit.Area <> HitArea.Data Then Exit Sub
                If hit.Row <> mLastRow OrElse hit.Column <> mLastColumn Then
                    mLastRow = hit.Row
                    mLastColumn = hit.Column
                    mLeftPressedCell = True
                    ' A drag here only reports the cell the pointer entered and selects nothing.
                    ' The real control also keeps and draws the selected block.
                    RaiseEvent SelectionChanging(Me, New SelectionChangingEventArgs(hit.Row, hit.Column))
                End If
                Exit Sub
            End If

            ShowCursor(If(ResizeHitTest(e.X, e.Y) >= 0, CursorType.ColumnResize, CursorType.Normal))
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Exit Sub

            If mResizeColumn >= 0 Then
                Dim col As Integer = mResizeColumn
                mResizeColumn = -1
                Capture = False
                If mSheets(0).GetColumnWidth(col) <> mResizeStartWidth Then
                    RaiseEvent ColumnWidthChanged(Me, New ColumnWidthChangedEventArgs(New Model.CellRange() {New Model.CellRange(col)}))
                End If
                Exit Sub
            End If

            If Not mPressed Then Exit Sub
            mPressed = False
            Capture = False
            ' A click is a press and release on the same cell without moving into another one.
            If mLeftPressedCell Then Exit Sub
            Dim hit As HitInfo = HitTest(e.X, e.Y)
            If hit.Area <> mDownHit.Area OrElse hit.Row <> mDownHit.Row OrElse hit.Column <> mDownHit.Column Then Exit Sub
            Select Case hit.Area
                Case HitArea.Data
                    RaiseEvent CellClick(Me, New CellClickEventArgs(hit.Row, hit.Column, False, False))
                Case HitArea.ColumnHeader
                    RaiseEvent CellClick(Me, New CellClickEventArgs(hit.Row, hit.Column, True, False))
                Case HitArea.RowHeader
                    RaiseEvent CellClick(Me, New CellClickEventArgs(hit.Row, hit.Column, False, True))
            End Select
        End Sub

#End Region

    End Class

End Namespace

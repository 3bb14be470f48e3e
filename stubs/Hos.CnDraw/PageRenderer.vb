' Stands in for the Hos.CnDraw report engine / Hos.CnView viewer: the one renderer that draws an
' output page onto a Graphics, used both by CnView on screen and by the printer path.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.Object

Namespace Hos.CnDraw

    Friend NotInheritable Class PageRenderer

        ''' <summary>Spacing of hatch lines in fill patterns, 0.01 mm.</summary>
        Private Const HatchSpacing As Single = 100.0F

        Private ReadOnly g As Graphics
        Private ReadOnly mLeft As Single
        Private ReadOnly mTop As Single
        Private ReadOnly mScale As Single

        ''' <summary>
        ''' Draws the page's items. (left, top) is where the page's corner goes and scale is the
        ''' number of Graphics units per 0.01 mm; fonts are made in GraphicsUnit.Pixel, so the
        ''' Graphics should be in Pixel units.
        ''' </summary>
        Public Shared Sub DrawPage(ByVal g As Graphics, ByVal page As CnPage, ByVal left As Single, ByVal top As Single, ByVal scale As Single)
            Dim r As New PageRenderer(g, left, top, scale)
            Dim state As GraphicsState = g.Save()
            Try
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.TextRenderingHint = TextRenderingHint.AntiAlias
                For Each item As CnObject In page.Items
                    Try
                        r.DrawItem(item)
                    Catch ex As Exception
                        ' One item that cannot be drawn (a missing image, a font error) does not stop the page.
                    End Try
                Next
            Finally
                g.Restore(state)
            End Try
        End Sub

        Private Sub New(ByVal g As Graphics, ByVal left As Single, ByVal top As Single, ByVal scale As Single)
            Me.g = g
            mLeft = left
            mTop = top
            mScale = scale
        End Sub

        Private Function X(ByVal v As Double) As Single
            Return CSng(mLeft + v * mScale)
        End Function

        Private Function Y(ByVal v As Double) As Single
            Return CSng(mTop + v * mScale)
        End Function

        Private Function Len(ByVal v As Double) As Single
            Return CSng(v * mScale)
        End Function

        ''' <summary>The rectangle of an object on the Graphics, with negative sizes turned around.</summary>
        Private Function Rect(ByVal o As CnObject) As RectangleF
            Dim x0 As Integer = Math.Min(o.StartX, o.StartX + o.Width)
            Dim y0 As Integer = Math.Min(o.StartY, o.StartY + o.Height)
            Return New RectangleF(X(x0), Y(y0), Len(Math.Abs(o.Width)), Len(Math.Abs(o.Height)))
        End Function

        Private Sub DrawItem(ByVal item As CnObject)
            If TypeOf item Is CnText Then
                DrawText(DirectCast(item, CnText))
            ElseIf TypeOf item Is CnLine Then
                Dim l As CnLine = DirectCast(item, CnLine)
                Using pen As Pen = MakePen(l.LineStyle, l.LineWidth)
                    g.DrawLine(pen, X(l.StartX), Y(l.StartY), X(l.StartX + l.Width), Y(l.StartY + l.Height))
                End Using
            ElseIf TypeOf item Is CnBox Then
                Dim b As CnBox = DirectCast(item, CnBox)
                Using path As New GraphicsPath()
                    Dim rc As RectangleF = Rect(b)
                    Dim radius As Single = Math.Min(Len(b.Round), Math.Min(rc.Width, rc.Height) / 2)
                    If radius > 0.5F Then
                        Dim d As Single = radius * 2
                        path.AddArc(rc.Left, rc.Top, d, d, 180, 90)
                        path.AddArc(rc.Right - d, rc.Top, d, d, 270, 90)
                        path.AddArc(rc.Right - d, rc.Bottom - d, d, d, 0, 90)
                        path.AddArc(rc.Left, rc.Bottom - d, d, d, 90, 90)
                        path.CloseFigure()
                    Else
                        path.AddRectangle(rc)
                    End If
                    DrawShape(path, b)
                End Using
            ElseIf TypeOf item Is CnCircle Then
                Dim c As CnCircle = DirectCast(item, CnCircle)
                Using path As New GraphicsPath()
                    path.AddEllipse(Rect(c))
                    DrawShape(path, c)
                End Using
            ElseIf TypeOf item Is CnArc Then
                DrawArc(DirectCast(item, CnArc))
            ElseIf TypeOf item Is CnImage Then
                DrawImage(DirectCast(item, CnImage))
            End If
        End Sub

        Private Sub DrawArc(ByVal a As CnArc)
            Dim rc As New RectangleF(X(a.CenterX - Math.Abs(a.RadiusX)), Y(a.CenterY - Math.Abs(a.RadiusY)),
                                     Len(2 * Math.Abs(a.RadiusX)), Len(2 * Math.Abs(a.RadiusY)))
            If rc.Width <= 0 OrElse rc.Height <= 0 Then Return
            ' From StartAngle to EndAngle counter-clockwise on the page; GDI+ sweeps clockwise for positive angles.
            Dim span As Integer = ((a.StartAngle - a.EndAngle) Mod 36000 + 36000) Mod 36000
            If span = 0 Then span = 36000
            Dim startDeg As Single = a.StartAngle / 100.0F
            Dim sweep As Single = -span / 100.0F
            Using path As New GraphicsPath()
                Select Case a.ArcType
                    Case ConArcType.conPie
                        path.AddPie(rc.X, rc.Y, rc.Width, rc.Height, startDeg, sweep)
                        DrawShape(path, a)
                    Case ConArcType.conChord
                        path.AddArc(rc, startDeg, sweep)
                        path.CloseFigure()
                        DrawShape(path, a)
                    Case Else
                        path.AddArc(rc, startDeg, sweep)
                        Using pen As Pen = MakePen(a.LineStyle, a.LineWidth)
                            g.DrawPath(pen, path)
                        End Using
                End Select
            End Using
        End Sub

        Private Function MakePen(ByVal style As ConLineStyle, ByVal width As Integer) As Pen
            Dim pen As New Pen(Color.Black, Math.Max(1.0F, Len(width)))
            Select Case style
                Case ConLineStyle.conLineDot : pen.DashStyle = DashStyle.Dot
                Case ConLineStyle.conLineDash : pen.DashStyle = DashStyle.Dash
                Case ConLineStyle.conLineDashDotLine : pen.DashStyle = DashStyle.DashDot
                Case ConLineStyle.conLineDashDotDotLine : pen.DashStyle = DashStyle.DashDotDot
                Case Else : pen.DashStyle = DashStyle.Solid
            End Select
            Return pen
        End Function

        ''' <summary>Fills a closed shape (white when not transparent, then the pattern) and draws its frame.</summary>
        Private Sub DrawShape(ByVal path As GraphicsPath, ByVal s As CnShape)
            If Not s.Transparent OrElse s.FillPattern = ConFillPattern.conPatternWhite Then g.FillPath(Brushes.White, path)
            Select Case s.FillPattern
                Case ConFillPattern.conPatternNoFill, ConFillPattern.conPatternWhite
                Case ConFillPattern.conPatternVertical : Hatch(path, True, False, 0)
                Case ConFillPattern.conPatternHorizontal : Hatch(path, False, True, 0)
                Case ConFillPattern.conPatternCross : Hatch(path, True, True, 0)
                Case ConFillPattern.conPatternUpperRight : Hatch(path, False, False, 1)
                Case ConFillPattern.conPatternLowerRight : Hatch(path, False, False, -1)
                Case ConFillPattern.conPatternSparseDot
                    Using b As New SolidBrush(Color.FromArgb(210, 210, 210)) : g.FillPath(b, path) : End Using
                Case ConFillPattern.conPatternDenseDot
                    Using b As New SolidBrush(Color.FromArgb(140, 140, 140)) : g.FillPath(b, path) : End Using
                Case ConFillPattern.conPatternCover
                    Using b As New SolidBrush(Color.FromArgb(64, 64, 64)) : g.FillPath(b, path) : End Using
                Case ConFillPattern.conPatternShakure
                    Using b As New HatchBrush(HatchStyle.Shingle, Color.Black, Color.Transparent) : g.FillPath(b, path) : End Using
                Case ConFillPattern.conPatternShakureBack
                    Using b As New HatchBrush(HatchStyle.Weave, Color.Black, Color.Transparent) : g.FillPath(b, path) : End Using
                Case ConFillPattern.conPatternMedama
                    Using b As New HatchBrush(HatchStyle.Sphere, Color.Black, Color.Transparent) : g.FillPath(b, path) : End Using
                Case ConFillPattern.conPatternWRound
                    Using b As New HatchBrush(HatchStyle.DottedDiamond, Color.Black, Color.Transparent) : g.FillPath(b, path) : End Using
            End Select
            If s.Frame Then
                Using pen As Pen = MakePen(s.LineStyle, s.LineWidth)
                    g.DrawPath(pen, path)
                End Using
            End If
        End Sub

        ''' <summary>Hatch lines every HatchSpacing inside the path: vertical, horizontal, or diagonal (1 rising, -1 falling).</summary>
        Private Sub Hatch(ByVal path As GraphicsPath, ByVal vertical As Boolean, ByVal horizontal As Boolean, ByVal diagonal As Integer)
            Dim bounds As RectangleF = path.GetBounds()
            Dim stepPx As Single = Math.Max(3.0F, Len(HatchSpacing))
            Dim state As GraphicsState = g.Save()
            Try
                g.SetClip(path, CombineMode.Intersect)
                Using pen As New Pen(Color.Black, Math.Max(1.0F, Len(10)))
                    If vertical Then
                        Dim px As Single = bounds.Left + stepPx / 2
                        While px < bounds.Right
                            g.DrawLine(pen, px, bounds.Top, px, bounds.Bottom)
                            px += stepPx
                        End While
                    End If
                    If horizontal Then
                        Dim py As Single = bounds.Top + stepPx / 2
                        While py < bounds.Bottom
                            g.DrawLine(pen, bounds.Left, py, bounds.Right, py)
                            py += stepPx
                        End While
                    End If
                    If diagonal <> 0 Then
                        Dim h As Single = bounds.Height
                        Dim px As Single = bounds.Left - h
                        While px < bounds.Right + h
                            If diagonal > 0 Then
                                g.DrawLine(pen, px, bounds.Bottom, px + h, bounds.Top)
                            Else
                                g.DrawLine(pen, px, bounds.Top, px + h, bounds.Bottom)
                            End If
                            px += stepPx * 1.4142F
                        End While
                    End If
                End Using
            Finally
                g.Restore(state)
            End Try
        End Sub

        Private Sub DrawImage(ByVal i As CnImage)
            If String.IsNullOrEmpty(i.FileName) Then Return
            Using img As Image = Image.FromFile(i.FileName)
                Dim rc As RectangleF = Rect(i)
                If i.KeepAspect AndAlso img.Width > 0 AndAlso img.Height > 0 Then
                    Dim f As Single = Math.Min(rc.Width / img.Width, rc.Height / img.Height)
                    Dim w As Single = img.Width * f, h As Single = img.Height * f
                    rc = New RectangleF(rc.X + (rc.Width - w) / 2, rc.Y + (rc.Height - h) / 2, w, h)
                End If
                g.DrawImage(img, rc)
            End Using
        End Sub

        Private Sub DrawText(ByVal t As CnText)
            If String.IsNullOrEmpty(t.Text) AndAlso Not t.Frame Then Return
            Dim rc As RectangleF = Rect(t)
            Dim heightUnits As Integer = Math.Max(t.ZenFontHeight, t.HanFontHeight)
            If heightUnits <= 0 Then heightUnits = 350
            If rc.Height <= 0 Then rc.Height = Len(heightUnits) * 1.2F
            If t.Frame Then
                Using pen As New Pen(Color.Black, 1.0F)
                    g.DrawRectangle(pen, rc.X, rc.Y, rc.Width, rc.Height)
                End Using
            End If
            If String.IsNullOrEmpty(t.Text) Then Return

            ' Quarter turns: the text's own angle plus half a turn for the inverted directions.
            Dim turn As Integer = CInt(t.Angle)
            If t.Direction = ConDirection.conInverted OrElse t.Direction = ConDirection.conReversePortrait Then turn += 180
            turn = ((turn Mod 360) + 360) Mod 360
            Dim vertical As Boolean = (t.Direction = ConDirection.conPortrait OrElse t.Direction = ConDirection.conReversePortrait)

            ' Vertical writing: one character under the other.
            Dim text As String = t.Text
            If vertical Then text = String.Join(ControlChars.Lf, Array.ConvertAll(text.Replace(ControlChars.Cr, "").ToCharArray(), Function(c) c.ToString()))

            Dim state As GraphicsState = g.Save()
            Try
                Dim cx As Single = rc.X + rc.Width / 2, cy As Single = rc.Y + rc.Height / 2
                Dim box As RectangleF = rc
                If turn <> 0 Then
                    g.TranslateTransform(cx, cy)
                    g.RotateTransform(-turn)
                    If turn = 90 OrElse turn = 270 Then
                        box = New RectangleF(-rc.Height / 2, -rc.Width / 2, rc.Height, rc.Width)
                    Else
                        box = New RectangleF(-rc.Width / 2, -rc.Height / 2, rc.Width, rc.Height)
                    End If
                End If

                Using sf As New StringFormat(StringFormat.GenericTypographic)
                    sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoClip
                    If Not t.AutoLineFeed Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
                    Select Case t.Alignment
                        Case ConAlignment.conAlignCenterBottom : sf.Alignment = StringAlignment.Center
                        Case ConAlignment.conAlignRightBottom : sf.Alignment = StringAlignment.Far
                        Case Else : sf.Alignment = StringAlignment.Near
                    End Select
                    Select Case t.VerticalAlignment
                        Case ConVerticalAlignment.conVertAlignTop : sf.LineAlignment = StringAlignment.Near
                        Case ConVerticalAlignment.conVertAlignBottom : sf.LineAlignment = StringAlignment.Far
                        Case Else : sf.LineAlignment = StringAlignment.Center
                    End Select

                    Dim family As FontFamily = FontFor(t.ZenFontName)
                    Dim style As FontStyle = FontStyle.Regular
                    If t.Bold Then style = style Or FontStyle.Bold
                    If t.Italic Then style = style Or FontStyle.Italic
                    Dim size As Single = Math.Max(1.0F, Len(heightUnits))
                    Dim font As New Font(family, size, style, GraphicsUnit.Pixel)
                    Try
                        If t.ShrinkToFit AndAlso box.Width > 0 AndAlso box.Height > 0 Then
                            For k As Integer = 1 To 40
                                Dim need As SizeF = Measure(text, font, box, sf, t.AutoLineFeed)
                                If need.Width <= box.Width + 0.5F AndAlso need.Height <= box.Height + 0.5F Then Exit For
                                If size <= 2 Then Exit For
                                size *= 0.92F
                                font.Dispose()
                                font = New Font(family, size, style, GraphicsUnit.Pixel)
                            Next
                        End If
                        ' A box lower than the text's lines grows (from its aligned edge) so that the
                        ' text is drawn whole.
                        Dim needH As Single = Measure(text, font, box, sf, t.AutoLineFeed).Height
                        If box.Width > 0 AndAlso needH > box.Height Then
                            Dim grow As Single = needH - box.Height
                            Select Case t.VerticalAlignment
                                Case ConVerticalAlignment.conVertAlignTop
                                Case ConVerticalAlignment.conVertAlignBottom : box.Y -= grow
                                Case Else : box.Y -= grow / 2
                            End Select
                            box.Height = needH
                        End If
                        If t.Alignment = ConAlignment.conAlignFullBottom AndAlso Not vertical AndAlso Not t.AutoLineFeed _
                           AndAlso text.Length > 1 AndAlso box.Width > 0 AndAlso text.IndexOf(ControlChars.Lf) < 0 Then
                            DrawSpread(text, font, box, sf)
                        ElseIf box.Width > 0 Then
                            g.DrawString(text, font, Brushes.Black, box, sf)
                        Else
                            g.DrawString(text, font, Brushes.Black, box.X, box.Y, sf)
                        End If
                    Finally
                        font.Dispose()
                    End Try
                End Using
            Finally
                g.Restore(state)
            End Try
        End Sub

        Private Function Measure(ByVal text As String, ByVal font As Font, ByVal box As RectangleF, ByVal sf As StringFormat, ByVal wrap As Boolean) As SizeF
            If wrap Then Return g.MeasureString(text, font, New SizeF(box.Width, 100000.0F), sf)
            Return g.MeasureString(text, font, New PointF(0, 0), sf)
        End Function

        ''' <summary>Full alignment: the characters spread evenly over the box width.</summary>
        Private Sub DrawSpread(ByVal text As String, ByVal font As Font, ByVal box As RectangleF, ByVal sf As StringFormat)
            Dim widths(text.Length - 1) As Single
            Dim total As Single = 0
            For i As Integer = 0 To text.Length - 1
                widths(i) = g.MeasureString(text(i).ToString(), font, New PointF(0, 0), sf).Width
                total += widths(i)
            Next
            Dim gap As Single = Math.Max(0, (box.Width - total) / (text.Length - 1))
            Using one As New StringFormat(sf)
                one.Alignment = StringAlignment.Near
                Dim px As Single = box.X
                For i As Integer = 0 To text.Length - 1
                    g.DrawString(text(i).ToString(), font, Brushes.Black, New RectangleF(px, box.Y, widths(i) + 1, box.Height), one)
                    px += widths(i) + gap
                Next
            End Using
        End Sub

        Private Shared ReadOnly FontCache As New Dictionary(Of String, FontFamily)

        ''' <summary>
        ''' The installed family of that name; when it is not installed (the MS fonts on other
        ''' systems), a Mincho or Gothic face that is, or the generic serif / sans-serif family.
        ''' </summary>
        Private Shared Function FontFor(ByVal name As String) As FontFamily
            If name Is Nothing Then name = ""
            SyncLock FontCache
                Dim f As FontFamily = Nothing
                If FontCache.TryGetValue(name, f) Then Return f
                Dim installed As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                Using fonts As New InstalledFontCollection()
                    For Each fam As FontFamily In fonts.Families
                        installed.Add(fam.Name)
                    Next
                End Using
                Dim candidates As New List(Of String)
                candidates.Add(name)
                Dim proportional As Boolean = name.Contains("Ｐ") OrElse name.Contains("P")
                If name.Contains("明朝") OrElse name.ToLowerInvariant().Contains("mincho") Then
                    If proportional Then candidates.Add("IPAPMincho")
                    candidates.AddRange(New String() {"IPAMincho", "IPA明朝", "Noto Serif CJK JP", "MS Mincho"})
                Else
                    If proportional Then candidates.Add("IPAPGothic")
                    candidates.AddRange(New String() {"IPAGothic", "IPAゴシック", "Noto Sans CJK JP", "MS Gothic"})
                End If
                For Each c As String In candidates
                    If c <> "" AndAlso installed.Contains(c) Then
                        Try
                            f = New FontFamily(c)
                            Exit For
                        Catch ex As ArgumentException
                        End Try
                    End If
                Next
                If f Is Nothing Then
                    f = If(name.Contains("明朝"), FontFamily.GenericSerif, FontFamily.GenericSansSerif)
                End If
                FontCache(name) = f
                Return f
            End SyncLock
        End Function
    End Class

End Namespace

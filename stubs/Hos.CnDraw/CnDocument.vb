' Stands in for the Hos.CnDraw report engine / Hos.CnView viewer: the pages of a finished job and
' the document file (.RSI) that a CnFileOutJob writes and CnView reads. Format (UTF-8, see
' CnRecord for the line syntax):
'   CNDOC 1
'   PAGE w=21000 h=29700                      page size in 0.01 mm
'   TEXT x= y= w= h= text= face= zw= hw= zh= hh= bold= italic= angle= dir= align= valign= wrap= shrink= frame=
'   LINE x= y= w= h= style= lw=                from (x, y) to (x + w, y + h)
'   BOX x= y= w= h= r= fill= style= lw= transparent= frame=
'   CIRCLE x= y= w= h= fill= style= lw= transparent= frame=      bounding box of the ellipse
'   ARC type= cx= cy= rx= ry= sa= ea= fill= style= lw= transparent= frame=
'   IMAGE x= y= w= h= file= keep=
'   ENDPAGE
' Enumerations are written by member name, lengths in 0.01 mm, arc angles in 0.01 degree.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo
Imports Hos.CnDraw.Object

Namespace Hos.CnDraw

    ''' <summary>One output page: its size and what is printed on it, in 0.01 mm.</summary>
    Friend NotInheritable Class CnPage
        Public Width As Integer = 21000
        Public Height As Integer = 29700
        Public ReadOnly Items As New List(Of CnObject)
    End Class

    Friend NotInheritable Class CnDocument

        Private Const FileTag As String = "CNDOC"

        Public Shared Sub Write(ByVal fileName As String, ByVal pages As List(Of CnPage))
            Dim sb As New StringBuilder()
            sb.Append(FileTag).Append(" 1").Append(ControlChars.Lf)
            For Each page As CnPage In pages
                Dim p As New CnRecord("PAGE")
                p.Add("w", page.Width) : p.Add("h", page.Height)
                sb.Append(p.ToString()).Append(ControlChars.Lf)
                For Each item As CnObject In page.Items
                    Dim r As CnRecord = ToRecord(item)
                    If r IsNot Nothing Then sb.Append(r.ToString()).Append(ControlChars.Lf)
                Next
                sb.Append("ENDPAGE").Append(ControlChars.Lf)
            Next
            Dim dir As String = Path.GetDirectoryName(Path.GetFullPath(fileName))
            If dir <> "" AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ''' <summary>Reads a document file; CnException when it is missing or not in this format.</summary>
        Public Shared Function Read(ByVal fileName As String) As List(Of CnPage)
            Dim lines() As String
            Try
                lines = File.ReadAllLines(fileName, Encoding.UTF8)
            Catch ex As Exception
                Throw New CnException("ドキュメントファイルを開けません: " & fileName, ex)
            End Try
            Dim pages As New List(Of CnPage)
            Dim page As CnPage = Nothing
            Dim seenHeader As Boolean = False
            For n As Integer = 0 To lines.Length - 1
                Dim r As CnRecord = CnRecord.Parse(lines(n), n + 1)
                If r Is Nothing Then Continue For
                If Not seenHeader Then
                    If r.Tag <> FileTag Then Throw New CnException("ドキュメントファイルではありません: " & fileName)
                    seenHeader = True
                    Continue For
                End If
                Select Case r.Tag
                    Case "PAGE"
                        page = New CnPage()
                        page.Width = r.Int("w", 21000)
                        page.Height = r.Int("h", 29700)
                        pages.Add(page)
                    Case "ENDPAGE"
                        page = Nothing
                    Case Else
                        If page Is Nothing Then Throw r.Bad("PAGE の外にあります: " & r.Tag)
                        page.Items.Add(FromRecord(r))
                End Select
            Next
            If Not seenHeader Then Throw New CnException("ドキュメントファイルではありません: " & fileName)
            Return pages
        End Function

        Private Shared Function ToRecord(ByVal item As CnObject) As CnRecord
            Dim r As CnRecord
            If TypeOf item Is CnText Then
                Dim t As CnText = DirectCast(item, CnText)
                r = New CnRecord("TEXT")
                AddBox(r, t)
                r.Add("text", t.Text)
                r.Add("face", t.ZenFontName)
                r.Add("zw", t.ZenFontWidth) : r.Add("hw", t.HanFontWidth)
                r.Add("zh", t.ZenFontHeight) : r.Add("hh", t.HanFontHeight)
                r.Add("bold", t.Bold) : r.Add("italic", t.Italic)
                r.Add("angle", t.Angle.ToString()) : r.Add("dir", t.Direction.ToString())
                r.Add("align", t.Alignment.ToString()) : r.Add("valign", t.VerticalAlignment.ToString())
                r.Add("wrap", t.AutoLineFeed) : r.Add("shrink", t.ShrinkToFit) : r.Add("frame", t.Frame)
            ElseIf TypeOf item Is CnLine Then
                Dim l As CnLine = DirectCast(item, CnLine)
                r = New CnRecord("LINE")
                AddBox(r, l)
                r.Add("style", l.LineStyle.ToString()) : r.Add("lw", l.LineWidth)
            ElseIf TypeOf item Is CnBox Then
                Dim b As CnBox = DirectCast(item, CnBox)
                r = New CnRecord("BOX")
                AddBox(r, b)
                r.Add("r", b.Round)
                AddShape(r, b)
            ElseIf TypeOf item Is CnCircle Then
                Dim c As CnCircle = DirectCast(item, CnCircle)
                r = New CnRecord("CIRCLE")
                AddBox(r, c)
                AddShape(r, c)
            ElseIf TypeOf item Is CnArc Then
                Dim a As CnArc = DirectCast(item, CnArc)
                r = New CnRecord("ARC")
                r.Add("type", a.ArcType.ToString())
                r.Add("cx", a.CenterX) : r.Add("cy", a.CenterY)
                r.Add("rx", a.RadiusX) : r.Add("ry", a.RadiusY)
                r.Add("sa", a.StartAngle) : r.Add("ea", a.EndAngle)
                AddShape(r, a)
            ElseIf TypeOf item Is CnImage Then
                Dim i As CnImage = DirectCast(item, CnImage)
                r = New CnRecord("IMAGE")
                AddBox(r, i)
                r.Add("file", Path.GetFullPath(i.FileName))
                r.Add("keep", i.KeepAspect)
            Else
                Return Nothing
            End If
            Return r
        End Function

        Private Shared Sub AddBox(ByVal r As CnRecord, ByVal o As CnObject)
            r.Add("x", o.StartX) : r.Add("y", o.StartY) : r.Add("w", o.Width) : r.Add("h", o.Height)
        End Sub

        Private Shared Sub AddShape(ByVal r As CnRecord, ByVal s As CnShape)
            r.Add("fill", s.FillPattern.ToString()) : r.Add("style", s.LineStyle.ToString()) : r.Add("lw", s.LineWidth)
            r.Add("transparent", s.Transparent) : r.Add("frame", s.Frame)
        End Sub

        Private Shared Function FromRecord(ByVal r As CnRecord) As CnObject
            Select Case r.Tag
                Case "TEXT"
                    Dim t As New CnText()
                    ReadBox(r, t)
                    t.Text = r.Str("text")
                    t.ZenFontName = r.Str("face", t.ZenFontName) : t.HanFontName = t.ZenFontName
                    t.ZenFontWidth = r.Int("zw", t.ZenFontWidth) : t.HanFontWidth = r.Int("hw", t.HanFontWidth)
                    t.ZenFontHeight = r.Int("zh", t.ZenFontHeight) : t.HanFontHeight = r.Int("hh", t.HanFontHeight)
                    t.Bold = r.Bool("bold") : t.Italic = r.Bool("italic")
                    t.Angle = r.EnumValue("angle", ConAngle.conAngle0)
                    t.Direction = r.EnumValue("dir", ConDirection.conHorizontal)
                    t.Alignment = r.EnumValue("align", ConAlignment.conAlignLeftBottom)
                    t.VerticalAlignment = r.EnumValue("valign", ConVerticalAlignment.conVertAlignCenter)
                    t.AutoLineFeed = r.Bool("wrap") : t.ShrinkToFit = r.Bool("shrink") : t.Frame = r.Bool("frame")
                    Return t
                Case "LINE"
                    Dim l As New CnLine(0, 0, 0, 0)
                    ReadBox(r, l)
                    l.LineStyle = r.EnumValue("style", ConLineStyle.conLineSolid)
                    l.LineWidth = r.Int("lw", 1)
                    Return l
                Case "BOX"
                    Dim b As New CnBox(0, 0, 0, 0, r.Int("r", 0))
                    ReadBox(r, b)
                    ReadShape(r, b)
                    Return b
                Case "CIRCLE"
                    Dim c As New CnCircle(0, 0, 0, 0)
                    ReadBox(r, c)
                    ReadShape(r, c)
                    Return c
                Case "ARC"
                    Dim a As New CnArc(r.EnumValue("type", ConArcType.conArc))
                    a.CenterX = r.Int("cx") : a.CenterY = r.Int("cy")
                    a.RadiusX = r.Int("rx") : a.RadiusY = r.Int("ry")
                    a.StartAngle = r.Int("sa") : a.EndAngle = r.Int("ea")
                    ReadShape(r, a)
                    Return a
                Case "IMAGE"
                    Dim i As New CnImage(r.Str("file"), New Point(r.Int("x"), r.Int("y")), New Size(r.Int("w"), r.Int("h")))
                    i.KeepAspect = r.Bool("keep")
                    Return i
            End Select
            Throw r.Bad("不明な行です: " & r.Tag)
        End Function

        Private Shared Sub ReadBox(ByVal r As CnRecord, ByVal o As CnObject)
            o.StartX = r.Int("x") : o.StartY = r.Int("y") : o.Width = r.Int("w") : o.Height = r.Int("h")
        End Sub

        Private Shared Sub ReadShape(ByVal r As CnRecord, ByVal s As CnShape)
            s.FillPattern = r.EnumValue("fill", ConFillPattern.conPatternNoFill)
            s.LineStyle = r.EnumValue("style", ConLineStyle.conLineSolid)
            s.LineWidth = r.Int("lw", 1)
            s.Transparent = r.Bool("transparent", True) : s.Frame = r.Bool("frame", True)
        End Sub
    End Class

End Namespace

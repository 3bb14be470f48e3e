' Stands in for the Hos.CnDraw report engine: an open form, its layers and its fields, read from
' the stand-in's own form file (.cfx). Written from its callers (clsCoRep.vb, basPrint.vb) only.
'
' Form file (UTF-8, one record a line, see CnRecord for the line syntax; lengths in 0.01 mm):
'   CNFORM 1
'   PAGE w=21000 h=29700                   page size (A4 portrait when left out)
'   LAYER name=レイヤ1                      layers in drawing order; the first is active at open
'   FIELD name=txtYMD kind=data layer=レイヤ1 x=13000 y=2000 w=6000 h=600 [text attributes]
' kind is data, text (wraps lines), list or image. Text attributes, all optional:
'   font=350 (character height) face=ＭＳ ゴシック bold=0 italic=0 align=left|center|right|full
'   valign=top|center|bottom wrap=0|1 shrink=0|1 frame=0|1
' A list field also has cols=w1,w2,... and rows=h1,h2,... (column widths and row heights).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo
Imports Hos.CnDraw.Object

Namespace Hos.CnDraw

    ''' <summary>A layer of a form. Only layers visible at print go onto the output pages.</summary>
    Public Class CnLayer
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Friend ReadOnly Property Name() As String
        Public Property VisibleAtPrint() As Boolean = True
        ''' <summary>Shift of everything on the layer, in 0.01 mm.</summary>
        Public Property OffsetX() As Integer
        Public Property OffsetY() As Integer
    End Class

    ''' <summary>The layers of a form, by name.</summary>
    Public Class CnLayers
        Friend ReadOnly List As New List(Of CnLayer)

        ''' <summary>The layer of that name; CnException when the form has none.</summary>
        Public ReadOnly Property Items(ByVal name As String) As CnLayer
            Get
                For Each l As CnLayer In List
                    If l.Name = name Then Return l
                Next
                Throw New CnException("レイヤが見つかりません: " & name)
            End Get
        End Property
    End Class

    ''' <summary>The fields of a form, by name.</summary>
    Public Class CnObjects
        Friend ReadOnly List As New List(Of CnObject)

        ''' <summary>The field of that name; CnException when the form has none.</summary>
        Public ReadOnly Property Items(ByVal name As String) As CnObject
            Get
                For Each o As CnObject In List
                    If String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase) Then Return o
                Next
                Throw New CnException("フィールドが見つかりません: " & name)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An open form. Fields keep their values until ClearAllFields; shapes given to Draw go onto the
    ''' active layer and are cleared when a page is issued.
    ''' </summary>
    Public Class CnForm

        Private ReadOnly mOwner As CnDraw
        Private ReadOnly mObjects As New CnObjects()
        Private ReadOnly mLayers As New CnLayers()
        Private ReadOnly mDrawn As New List(Of CnObject)
        Private mActiveLayer As CnLayer
        Friend PageWidth As Integer = 21000
        Friend PageHeight As Integer = 29700
        Friend IsClosed As Boolean

        Friend Sub New(ByVal owner As CnDraw, ByVal fileName As String)
            mOwner = owner
            Load(fileName)
        End Sub

        ''' <summary>Shift of the whole form on the page, in 0.01 mm.</summary>
        Public Property OffsetX() As Integer
        Public Property OffsetY() As Integer

        Public ReadOnly Property CnObjects() As CnObjects
            Get
                Return mObjects
            End Get
        End Property

        Public ReadOnly Property CnLayers() As CnLayers
            Get
                Return mLayers
            End Get
        End Property

        ''' <summary>The layer Draw puts shapes on; must be one of this form's layers.</summary>
        Public Property ActiveLayer() As CnLayer
            Get
                Return mActiveLayer
            End Get
            Set(ByVal value As CnLayer)
                If value Is Nothing OrElse Not mLayers.List.Contains(value) Then
                    Throw New CnException("このフォームのレイヤではありません")
                End If
                mActiveLayer = value
            End Set
        End Property

        ''' <summary>Adds a text, line, box, circle, arc or image to the active layer.</summary>
        Public Sub Draw(ByVal obj As CnObject)
            CheckOpen()
            If obj Is Nothing OrElse TypeOf obj Is CnDataField OrElse TypeOf obj Is CnListField OrElse TypeOf obj Is CnImageField Then
                Throw New CnException("描画できないオブジェクトです")
            End If
            obj.LayerName = mActiveLayer.Name
            mDrawn.Add(obj)
        End Sub

        ''' <summary>Issues the page: what is visible at print goes to the job, the drawn shapes are cleared.</summary>
        Public Sub PrintOut()
            OverlappedPrintOut(True)
        End Sub

        ''' <summary>
        ''' Puts what is visible at print onto the job's current page and clears the drawn shapes.
        ''' With pageBreak the page is finished; without, the next issue is printed over it.
        ''' </summary>
        Public Sub OverlappedPrintOut(ByVal pageBreak As Boolean)
            CheckOpen()
            Dim job As CnJob = mOwner.CurrentJob
            If job Is Nothing Then Throw New CnException("印刷ジョブが開始されていません")
            Dim page As CnPage = job.OpenPage(PageWidth, PageHeight)
            For Each layer As CnLayer In mLayers.List
                If Not layer.VisibleAtPrint Then Continue For
                Dim dx As Integer = OffsetX + layer.OffsetX
                Dim dy As Integer = OffsetY + layer.OffsetY
                For Each field As CnObject In mObjects.List
                    If field.LayerName = layer.Name Then page.Items.AddRange(field.PageItems(dx, dy))
                Next
                For Each shape As CnObject In mDrawn
                    If shape.LayerName = layer.Name Then page.Items.AddRange(shape.PageItems(dx, dy))
                Next
            Next
            mDrawn.Clear()
            If pageBreak Then job.ClosePage()
        End Sub

        ''' <summary>Empties every field of the form.</summary>
        Public Sub ClearAllFields()
            CheckOpen()
            For Each field As CnObject In mObjects.List
                field.ClearContents()
            Next
        End Sub

        Private Sub CheckOpen()
            If IsClosed Then Throw New CnException("フォームは閉じられています")
        End Sub

        Private Sub Load(ByVal fileName As String)
            Dim lines() As String
            Try
                lines = File.ReadAllLines(fileName, Encoding.UTF8)
            Catch ex As Exception
                Throw New CnException("フォームファイルを開けません: " & fileName, ex)
            End Try
            Dim seenHeader As Boolean = False
            For n As Integer = 0 To lines.Length - 1
                Dim r As CnRecord = CnRecord.Parse(lines(n), n + 1)
                If r Is Nothing Then Continue For
                If Not seenHeader Then
                    If r.Tag <> "CNFORM" Then Throw New CnException("フォームファイルではありません: " & fileName)
                    seenHeader = True
                    Continue For
                End If
                Select Case r.Tag
                    Case "PAGE"
                        PageWidth = r.Int("w", 21000)
                        PageHeight = r.Int("h", 29700)
                    Case "LAYER"
                        Dim name As String = r.Str("name")
                        If name = "" Then Throw r.Bad("レイヤ名がありません")
                        If mLayers.List.Exists(Function(l) l.Name = name) Then Throw r.Bad("レイヤ名が重複しています: " & name)
                        mLayers.List.Add(New CnLayer(name))
                    Case "FIELD"
                        mObjects.List.Add(ReadField(r))
                    Case Else
                        Throw r.Bad("不明な行です: " & r.Tag)
                End Select
            Next
            If Not seenHeader Then Throw New CnException("フォームファイルではありません: " & fileName)
            If mLayers.List.Count = 0 Then mLayers.List.Add(New CnLayer("レイヤ1"))
            mActiveLayer = mLayers.List(0)
        End Sub

        Private Function ReadField(ByVal r As CnRecord) As CnObject
            Dim name As String = r.Str("name")
            If name = "" Then Throw r.Bad("フィールド名がありません")
            If mObjects.List.Exists(Function(o) String.Equals(o.Name, name, StringComparison.OrdinalIgnoreCase)) Then
                Throw r.Bad("フィールド名が重複しています: " & name)
            End If
            Dim layerName As String = r.Str("layer", If(mLayers.List.Count > 0, mLayers.List(0).Name, ""))
            If Not mLayers.List.Exists(Function(l) l.Name = layerName) Then Throw r.Bad("レイヤがありません (LAYER 行を先に書きます): " & layerName)

            Dim kind As String = r.Str("kind", "data").ToLowerInvariant()
            Dim field As CnObject
            Select Case kind
                Case "data", "text"
                    Dim t As CnDataField = If(kind = "text", New CnTextField(), New CnDataField())
                    ReadTextAttributes(r, t, kind = "text")
                    field = t
                Case "list"
                    Dim l As New CnListField()
                    Dim template As New CnText()
                    ReadTextAttributes(r, template, False)
                    Dim cols() As Integer = r.IntList("cols")
                    Dim rows() As Integer = r.IntList("rows")
                    If cols.Length = 0 OrElse rows.Length = 0 Then Throw r.Bad("一覧フィールドには cols と rows が要ります")
                    l.SetLayout(cols, rows, template)
                    field = l
                Case "image"
                    field = New CnImageField()
                Case Else
                    Throw r.Bad("不明なフィールドの種類です: " & kind)
            End Select
            field.Name = name
            field.LayerName = layerName
            field.StartX = r.Int("x") : field.StartY = r.Int("y")
            field.Width = r.Int("w") : field.Height = r.Int("h")
            Return field
        End Function

        Private Shared Sub ReadTextAttributes(ByVal r As CnRecord, ByVal t As CnText, ByVal wrapDefault As Boolean)
            Dim font As Integer = r.Int("font", 350)
            t.ZenFontHeight = font : t.HanFontHeight = font
            t.ZenFontWidth = font : t.HanFontWidth = font \ 2
            Dim face As String = r.Str("face", t.ZenFontName)
            t.ZenFontName = face : t.HanFontName = face
            t.Bold = r.Bool("bold") : t.Italic = r.Bool("italic")
            t.Alignment = r.EnumValue("align", ConAlignment.conAlignLeftBottom, "left", "center", "right", "full")
            t.VerticalAlignment = r.EnumValue("valign", ConVerticalAlignment.conVertAlignCenter, "top", "center", "bottom")
            t.AutoLineFeed = r.Bool("wrap", wrapDefault)
            t.ShrinkToFit = r.Bool("shrink", False)
            t.Frame = r.Bool("frame", False)
        End Sub
    End Class

End Namespace

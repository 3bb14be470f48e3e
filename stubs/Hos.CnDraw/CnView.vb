' Stands in for the Hos.CnView viewer control: shows the document file (.RSI) written by a
' Hos.CnDraw CnFileOutJob, page under page with scrolling, and prints it from its toolbar.
' Written from its callers (frmPreview.vb, frmPreview.designer.vb, clsCoRep.vb) only.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Hos.CnDraw

Namespace Hos.CnView

    ''' <summary>What the viewer draws of a page (kept only; the paper and its contents are always drawn).</summary>
    Public Enum ConDrawLevel
        DL_PAPER = 0
    End Enum

    ''' <summary>Viewer flags (kept only).</summary>
    Public Enum ConFlags
        CNPF_DEFAULT = 0
    End Enum

    ''' <summary>Print mode (kept only).</summary>
    Public Enum ConPrintMode
        PM_DESIGN = 0
    End Enum

    ''' <summary>Unit of the viewer's measures (kept only; pages are in 0.01 mm).</summary>
    Public Enum ConUnit
        CN_MM = 0
    End Enum

    ''' <summary>How ViewScale is chosen: by the user (percent).</summary>
    Public Enum ConScaleMode
        SM_USERMODE = 0
    End Enum

    ''' <summary>The viewer control.</summary>
    Public Class CnView
        Inherits Control

        Private ReadOnly mToolBar As ToolStrip
        Private ReadOnly mPrintButton As ToolStripButton
        Private ReadOnly mStatus As Label
        Private ReadOnly mCanvas As PageCanvas

        Private mPages As New List(Of CnPage)
        Private mError As String = ""
        Private mDocumentFileName As String = ""
        Private mShowToolBars As Long
        Private mShowStatusBar As Boolean
        Private mViewScale As Integer = 100
        Private mPrinters As CnPrinters
        Private mPrinter As CnPrinter

        Public Sub New()
            mToolBar = New ToolStrip()
            mToolBar.Dock = DockStyle.Top
            mToolBar.GripStyle = ToolStripGripStyle.Hidden
            mPrintButton = New ToolStripButton("印刷")
            AddHandler mPrintButton.Click, AddressOf PrintClicked
            mToolBar.Items.Add(mPrintButton)
            mToolBar.Visible = False

            mStatus = New Label()
            mStatus.Dock = DockStyle.Bottom
            mStatus.Height = 20
            mStatus.TextAlign = ContentAlignment.MiddleLeft
            mStatus.Visible = False

            mCanvas = New PageCanvas(Me)
            mCanvas.Dock = DockStyle.Fill

            Controls.Add(mToolBar)
            Controls.Add(mStatus)
            Controls.Add(mCanvas)
            mCanvas.BringToFront()
            UpdateStatus()
        End Sub

        ''' <summary>The document file to show; relative names are taken from DocumentPath.</summary>
        Public Property DocumentFileName() As String
            Get
                Return mDocumentFileName
            End Get
            Set(ByVal value As String)
                mDocumentFileName = If(value, "")
                LoadDocument()
            End Set
        End Property

        Public Property DocumentPath() As String = ""
        Public Property WorkPath() As String = ""
        Public Property DrawLevel() As ConDrawLevel = ConDrawLevel.DL_PAPER
        Public Property Flags() As ConFlags = ConFlags.CNPF_DEFAULT
        Public Property PrintMode() As ConPrintMode = ConPrintMode.PM_DESIGN
        Public Property Unit() As ConUnit = ConUnit.CN_MM
        Public Property ViewScaleMode() As ConScaleMode = ConScaleMode.SM_USERMODE
        Public Property FormFrameColor() As Color = Color.Red
        Public Property HardwareOffsetColor() As Color = Color.FromArgb(200, 255, 200)
        Public Property ShowFormFrame() As Boolean
        Public Property ShowHardwareOffset() As Boolean
        Public Property ShowPageTree() As Boolean
        Public Property PageTreeWidth() As Integer = 128
        Public Property Password() As String = ""
        Public Property PasswordCrypto() As Boolean
        Public Property PreviewAtDesignLayer() As Boolean
        ''' <summary>Page number (kept only; -1 = all pages, which are always shown).</summary>
        Public Property Page() As Integer = -1

        ''' <summary>Nonzero shows the toolbar (print).</summary>
        Public Property ShowToolBars() As Long
            Get
                Return mShowToolBars
            End Get
            Set(ByVal value As Long)
                mShowToolBars = value
                mToolBar.Visible = (value <> 0)
            End Set
        End Property

        ''' <summary>Shows a status line with the page count.</summary>
        Public Property ShowStatusBar() As Boolean
            Get
                Return mShowStatusBar
            End Get
            Set(ByVal value As Boolean)
                mShowStatusBar = value
                mStatus.Visible = value
            End Set
        End Property

        ''' <summary>Zoom in percent: 100 shows the page at its real size on the screen.</summary>
        Public Property ViewScale() As Integer
            Get
                Return mViewScale
            End Get
            Set(ByVal value As Integer)
                mViewScale = Math.Max(1, value)
                mCanvas.Relayout()
            End Set
        End Property

        ''' <summary>The installed printers.</summary>
        Public ReadOnly Property Printers() As CnPrinters
            Get
                If mPrinters Is Nothing Then mPrinters = New CnPrinters()
                Return mPrinters
            End Get
        End Property

        ''' <summary>The printer the toolbar prints on (the system default until set).</summary>
        Public Property Printer() As CnPrinter
            Get
                If mPrinter Is Nothing Then mPrinter = Printers.SystemDefault()
                Return mPrinter
            End Get
            Set(ByVal value As CnPrinter)
                mPrinter = value
            End Set
        End Property

        Friend ReadOnly Property Pages() As List(Of CnPage)
            Get
                Return mPages
            End Get
        End Property

        Friend ReadOnly Property ErrorText() As String
            Get
                Return mError
            End Get
        End Property

        Private Sub LoadDocument()
            mPages = New List(Of CnPage)
            mError = ""
            If mDocumentFileName <> "" Then
                Dim fileName As String = mDocumentFileName
                If DocumentPath <> "" AndAlso Not Path.IsPathRooted(fileName) Then fileName = Path.Combine(DocumentPath, fileName)
                Try
                    mPages = CnDocument.Read(fileName)
                Catch ex As Exception
                    mError = ex.Message
                End Try
            End If
            UpdateStatus()
            mCanvas.Relayout()
        End Sub

        Private Sub UpdateStatus()
            If mError <> "" Then
                mStatus.Text = mError
            ElseIf mDocumentFileName = "" Then
                mStatus.Text = ""
            Else
                mStatus.Text = "全 " & mPages.Count & " ページ"
            End If
            mPrintButton.Enabled = (mPages.Count > 0)
        End Sub

        Private Sub PrintClicked(ByVal sender As Object, ByVal e As EventArgs)
            Try
                Dim name As String = Path.GetFileNameWithoutExtension(mDocumentFileName)
                PagePrinter.Print(mPages, Printer, name)
            Catch ex As Exception
                MessageBox.Show(Me, "印刷できませんでした。" & ControlChars.CrLf & ex.Message, "印刷",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class

    ''' <summary>The scrolling area the pages are drawn in, one under the other.</summary>
    Friend Class PageCanvas
        Inherits Panel

        Private Const Gap As Integer = 16
        Private ReadOnly mView As CnView

        Public Sub New(ByVal view As CnView)
            mView = view
            AutoScroll = True
            BackColor = Color.FromArgb(128, 128, 128)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        ''' <summary>Screen pixels per 0.01 mm at the current scale.</summary>
        Private Function PixelsPerUnit() As Single
            Dim dpi As Single = 96.0F
            Try
                Using g As Graphics = CreateGraphics()
                    dpi = g.DpiX
                End Using
            Catch ex As Exception
            End Try
            Return dpi / 2540.0F * mView.ViewScale / 100.0F
        End Function

        Public Sub Relayout()
            Dim s As Single = PixelsPerUnit()
            Dim w As Integer = 0, h As Integer = Gap
            For Each p As CnPage In mView.Pages
                w = Math.Max(w, CInt(p.Width * s))
                h += CInt(p.Height * s) + Gap
            Next
            AutoScrollMinSize = New Size(w + 2 * Gap, h)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            Focus()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            If mView.ErrorText <> "" Then
                g.DrawString(mView.ErrorText, Font, Brushes.White, New RectangleF(Gap, Gap, Math.Max(10, ClientSize.Width - 2 * Gap), 200))
                Return
            End If
            Dim s As Single = PixelsPerUnit()
            Dim y As Single = Gap + AutoScrollPosition.Y
            For Each p As CnPage In mView.Pages
                Dim pw As Single = p.Width * s, ph As Single = p.Height * s
                Dim x As Single = Math.Max(Gap, (ClientSize.Width - pw) / 2) + AutoScrollPosition.X
                Dim area As New RectangleF(x, y, pw, ph)
                If area.IntersectsWith(e.ClipRectangle) Then
                    g.FillRectangle(Brushes.DimGray, x + 4, y + 4, pw, ph)
                    g.FillRectangle(Brushes.White, area)
                    g.DrawRectangle(Pens.Black, x, y, pw, ph)
                    Dim state = g.Save()
                    g.SetClip(area)
                    PageRenderer.DrawPage(g, p, x, y, s)
                    g.Restore(state)
                End If
                y += ph + Gap
            Next
        End Sub
    End Class

End Namespace

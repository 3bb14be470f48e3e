' Stand-in for the FarPoint Spread grid control: cell borders (FarPoint.Win).
' A border only keeps what it was built with and knows how to draw itself inside a cell.
Imports System.Drawing

Namespace FarPoint.Win

    ''' <summary>Common base of the cell borders, so a style can hold either kind.</summary>
    Public MustInherit Class Border
        Friend MustOverride Sub Paint(ByVal g As Graphics, ByVal rc As Rectangle)

        ' A one-pixel dotted line: every other pixel, chosen by absolute position so that
        ' neighbouring cells continue the same pattern.
        Friend Shared Sub PaintDottedH(ByVal g As Graphics, ByVal brush As Brush, ByVal x1 As Integer, ByVal x2 As Integer, ByVal y As Integer)
            For x As Integer = x1 To x2
                If (x + y) Mod 2 = 0 Then g.FillRectangle(brush, x, y, 1, 1)
            Next
        End Sub

        Friend Shared Sub PaintDottedV(ByVal g As Graphics, ByVal brush As Brush, ByVal x As Integer, ByVal y1 As Integer, ByVal y2 As Integer)
            For y As Integer = y1 To y2
                If (x + y) Mod 2 = 0 Then g.FillRectangle(brush, x, y, 1, 1)
            Next
        End Sub
    End Class

    ''' <summary>Solid lines of one colour and thickness on the chosen sides of a cell.</summary>
    Public Class LineBorder
        Inherits Border

        Private ReadOnly mColor As Color
        Private ReadOnly mThickness As Integer
        Private ReadOnly mLeft As Boolean
        Private ReadOnly mTop As Boolean
        Private ReadOnly mRight As Boolean
        Private ReadOnly mBottom As Boolean

        ''' <summary>A one-pixel line on all four sides.</summary>
        Public Sub New(ByVal color As Color)
            Me.New(color, 1, True, True, True, True)
        End Sub

        Public Sub New(ByVal color As Color, ByVal thickness As Integer, ByVal left As Boolean, ByVal top As Boolean, ByVal right As Boolean, ByVal bottom As Boolean)
            mColor = color
            mThickness = Math.Max(0, thickness)
            mLeft = left
            mTop = top
            mRight = right
            mBottom = bottom
        End Sub

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal rc As Rectangle)
            If mThickness = 0 OrElse rc.Width <= 0 OrElse rc.Height <= 0 Then Exit Sub
            Dim t As Integer = mThickness
            Using br As New SolidBrush(mColor)
                If mLeft Then g.FillRectangle(br, rc.Left, rc.Top, Math.Min(t, rc.Width), rc.Height)
                If mTop Then g.FillRectangle(br, rc.Left, rc.Top, rc.Width, Math.Min(t, rc.Height))
                If mRight Then g.FillRectangle(br, Math.Max(rc.Left, rc.Right - t), rc.Top, Math.Min(t, rc.Width), rc.Height)
                If mBottom Then g.FillRectangle(br, rc.Left, Math.Max(rc.Top, rc.Bottom - t), rc.Width, Math.Min(t, rc.Height))
            End Using
        End Sub
    End Class

    Public Enum ComplexBorderSideStyle
        None
        Dotted
    End Enum

    ''' <summary>One side of a ComplexBorder.</summary>
    Public Class ComplexBorderSide
        Private ReadOnly mStyle As ComplexBorderSideStyle

        Public Sub New(ByVal style As ComplexBorderSideStyle)
            mStyle = style
        End Sub

        Friend ReadOnly Property Style As ComplexBorderSideStyle
            Get
                Return mStyle
            End Get
        End Property
    End Class

    ''' <summary>A border whose four sides (left, top, right, bottom) each have their own style.</summary>
    Public Class ComplexBorder
        Inherits Border

        Private ReadOnly mLeft As ComplexBorderSide
        Private ReadOnly mTop As ComplexBorderSide
        Private ReadOnly mRight As ComplexBorderSide
        Private ReadOnly mBottom As ComplexBorderSide

        Public Sub New(ByVal left As ComplexBorderSide, ByVal top As ComplexBorderSide, ByVal right As ComplexBorderSide, ByVal bottom As ComplexBorderSide)
            mLeft = left
            mTop = top
            mRight = right
            mBottom = bottom
        End Sub

        Private Shared Function IsDotted(ByVal side As ComplexBorderSide) As Boolean
            Return side IsNot Nothing AndAlso side.Style = ComplexBorderSideStyle.Dotted
        End Function

        Friend Overrides Sub Paint(ByVal g As Graphics, ByVal rc As Rectangle)
            If rc.Width <= 0 OrElse rc.Height <= 0 Then Exit Sub
            Using br As New SolidBrush(SystemColors.WindowText)
                If IsDotted(mLeft) Then PaintDottedV(g, br, rc.Left, rc.Top, rc.Bottom - 1)
                If IsDotted(mTop) Then PaintDottedH(g, br, rc.Left, rc.Right - 1, rc.Top)
                If IsDotted(mRight) Then PaintDottedV(g, br, rc.Right - 1, rc.Top, rc.Bottom - 1)
                If IsDotted(mBottom) Then PaintDottedH(g, br, rc.Left, rc.Right - 1, rc.Bottom - 1)
            End Using
        End Sub
    End Class

End Namespace

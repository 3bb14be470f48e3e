' Stands in for the Hos.CnDraw report engine: its printer list and printer settings, taken from
' the system's installed printers (System.Drawing.Printing). Written from its callers only.
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo

Namespace Hos.CnDraw

    ''' <summary>One installed printer and the settings a job prints with.</summary>
    Public Class CnPrinter

        Private ReadOnly mName As String

        Friend Sub New(ByVal name As String)
            mName = name
            Orientation = ConOrientation.conVertical
            Copies = 1
            Collate = False
            Color = True
            Duplex = False
            DefaultSource = 0
            PaperSize = CInt(PaperKind.A4)
            PrintQuality = 0
            If name <> "" Then
                Try
                    Dim ps As New PrinterSettings()
                    ps.PrinterName = name
                    If ps.IsValid Then
                        Color = ps.DefaultPageSettings.Color
                        PrintQuality = ps.DefaultPageSettings.PrinterResolution.X
                    End If
                Catch ex As Exception
                    ' Settings the system cannot report keep the defaults above.
                End Try
            End If
        End Sub

        Public ReadOnly Property PrinterName() As String
            Get
                Return mName
            End Get
        End Property

        Public Property Orientation() As ConOrientation
        Public Property Collate() As Boolean
        Public Property Color() As Boolean
        Public Property Copies() As Integer
        ''' <summary>Paper source: System.Drawing.Printing.PaperSourceKind value, 0 for the printer's default.</summary>
        Public Property DefaultSource() As Integer
        Public Property Duplex() As Boolean
        ''' <summary>Paper: System.Drawing.Printing.PaperKind value (A4 = 9 by default).</summary>
        Public Property PaperSize() As Integer
        ''' <summary>Resolution in dots per inch, 0 when unknown.</summary>
        Public Property PrintQuality() As Integer

        ''' <summary>Copies the settings of another printer entry (not its name).</summary>
        Friend Sub CopySettingsFrom(ByVal other As CnPrinter)
            Orientation = other.Orientation
            Collate = other.Collate
            Color = other.Color
            Copies = other.Copies
            DefaultSource = other.DefaultSource
            Duplex = other.Duplex
            PaperSize = other.PaperSize
            PrintQuality = other.PrintQuality
        End Sub
    End Class

    ''' <summary>The installed printers, read from the system when the list is made.</summary>
    Public Class CnPrinters

        Private ReadOnly mList As New List(Of CnPrinter)

        Friend Sub New()
            Try
                For Each name As String In PrinterSettings.InstalledPrinters
                    mList.Add(New CnPrinter(name))
                Next
            Catch ex As Exception
                ' No printing system: the list stays empty.
            End Try
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>The printer at a 0-based index.</summary>
        Public ReadOnly Property Item(ByVal index As Integer) As CnPrinter
            Get
                If index < 0 OrElse index >= mList.Count Then
                    Throw New CnException("プリンタの番号が範囲外です: " & index)
                End If
                Return mList(index)
            End Get
        End Property

        ''' <summary>The printer of that name; CnException when there is none.</summary>
        Public ReadOnly Property Items(ByVal name As String) As CnPrinter
            Get
                Dim p As CnPrinter = Find(name)
                If p Is Nothing Then
                    Throw New CnException("プリンタが見つかりません: " & name)
                End If
                Return p
            End Get
        End Property

        Friend Function Find(ByVal name As String) As CnPrinter
            If name Is Nothing Then Return Nothing
            For Each p As CnPrinter In mList
                If String.Equals(p.PrinterName, name, StringComparison.OrdinalIgnoreCase) Then Return p
            Next
            Return Nothing
        End Function

        ''' <summary>The system's default printer, or Nothing.</summary>
        Friend Function SystemDefault() As CnPrinter
            Try
                Dim ps As New PrinterSettings()
                If ps.IsValid Then
                    Dim p As CnPrinter = Find(ps.PrinterName)
                    If p IsNot Nothing Then Return p
                End If
            Catch ex As Exception
            End Try
            Return Nothing
        End Function
    End Class

End Namespace

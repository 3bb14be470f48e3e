' Stands in for the Hos.CnDraw report engine / Hos.CnView viewer: prints output pages on a printer
' through System.Drawing.Printing.PrintDocument, drawing each page with PageRenderer.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo

Namespace Hos.CnDraw

    Friend NotInheritable Class PagePrinter

        Private Sub New()
        End Sub

        ''' <summary>Prints the pages on the printer with its settings; CnException when it is not usable.</summary>
        Public Shared Sub Print(ByVal pages As List(Of CnPage), ByVal printer As CnPrinter, ByVal documentName As String)
            If printer Is Nothing OrElse String.IsNullOrEmpty(printer.PrinterName) Then
                Throw New CnException("プリンタがありません")
            End If
            If pages Is Nothing OrElse pages.Count = 0 Then Return
            Using doc As New PrintDocument()
                doc.DocumentName = If(String.IsNullOrEmpty(documentName), "CnDraw", documentName)
                doc.PrinterSettings.PrinterName = printer.PrinterName
                If Not doc.PrinterSettings.IsValid Then
                    Throw New CnException("プリンタが使えません: " & printer.PrinterName)
                End If
                doc.PrinterSettings.Copies = CShort(Math.Max(1, Math.Min(Short.MaxValue, printer.Copies)))
                doc.PrinterSettings.Collate = printer.Collate
                If printer.Duplex AndAlso doc.PrinterSettings.CanDuplex Then doc.PrinterSettings.Duplex = Duplex.Vertical
                Dim ps As PageSettings = doc.DefaultPageSettings
                ps.Landscape = (printer.Orientation = ConOrientation.conHorizontal)
                ps.Color = printer.Color
                ps.Margins = New Margins(0, 0, 0, 0)
                For Each size As PaperSize In doc.PrinterSettings.PaperSizes
                    If CInt(size.Kind) = printer.PaperSize Then
                        ps.PaperSize = size
                        Exit For
                    End If
                Next
                If printer.DefaultSource <> 0 Then
                    For Each src As PaperSource In doc.PrinterSettings.PaperSources
                        If CInt(src.Kind) = printer.DefaultSource Then
                            ps.PaperSource = src
                            Exit For
                        End If
                    Next
                End If
                doc.PrintController = New StandardPrintController()

                Dim index As Integer = 0
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim g As Graphics = e.Graphics
                        ' Draw in device pixels: the page's 0.01 mm become DpiX / 2540 pixels, and the
                        ' page corner is the paper corner (the Graphics starts at the printable area).
                        g.PageUnit = GraphicsUnit.Pixel
                        Dim scale As Single = g.DpiX / 2540.0F
                        Dim left As Single = -e.PageSettings.HardMarginX / 100.0F * g.DpiX
                        Dim top As Single = -e.PageSettings.HardMarginY / 100.0F * g.DpiY
                        PageRenderer.DrawPage(g, pages(index), left, top, scale)
                        index += 1
                        e.HasMorePages = index < pages.Count
                    End Sub
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace

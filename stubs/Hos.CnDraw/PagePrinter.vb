' Stands in for the Hos.CnDraw report engine / Hos.CnView viewer: prints output pages on a printer
' through System.Drawing.Printing.PrintDocument, each page drawn by PageRenderer.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.ExceptionInfo

Namespace Hos.CnDraw

    Friend NotInheritable Class PagePrinter

        ''' <summary>Resolution of the page image sent to the printer, dots per inch.</summary>
        Private Const PrintDpi As Integer = 200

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
                ' Paper and source as chosen, when the printer reports them (a queue without a
                ' driver description may report none).
                Try
                    For Each size As PaperSize In doc.PrinterSettings.PaperSizes
                        If size IsNot Nothing AndAlso CInt(size.Kind) = printer.PaperSize Then
                            ps.PaperSize = size
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
                If printer.DefaultSource <> 0 Then
                    Try
                        For Each src As PaperSource In doc.PrinterSettings.PaperSources
                            If src IsNot Nothing AndAlso CInt(src.Kind) = printer.DefaultSource Then
                                ps.PaperSource = src
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If
                doc.PrintController = New StandardPrintController()

                Dim index As Integer = 0
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        DrawOnPrinter(e, pages(index))
                        index += 1
                        e.HasMorePages = index < pages.Count
                    End Sub
                doc.Print()
            End Using
        End Sub

        ''' <summary>
        ''' Renders the page into an image with PageRenderer and puts the image on the paper. Text
        ''' drawn straight onto Mono's printer Graphics lands at the wrong places, while images (like
        ''' lines) are placed right, so each page goes to the printer as one image.
        ''' </summary>
        Private Shared Sub DrawOnPrinter(ByVal e As PrintPageEventArgs, ByVal page As CnPage)
            Dim w As Integer = Math.Max(1, CInt(page.Width / 2540.0 * PrintDpi))
            Dim h As Integer = Math.Max(1, CInt(page.Height / 2540.0 * PrintDpi))
            Using bmp As New Bitmap(w, h, PixelFormat.Format24bppRgb)
                bmp.SetResolution(PrintDpi, PrintDpi)
                Using bg As Graphics = Graphics.FromImage(bmp)
                    bg.Clear(Color.White)
                    bg.PageUnit = GraphicsUnit.Pixel
                    PageRenderer.DrawPage(bg, page, 0, 0, PrintDpi / 2540.0F)
                End Using
                Dim g As Graphics = e.Graphics
                ' In 1/100 inch. The Graphics starts at the printable area, the page at the paper corner.
                g.PageUnit = GraphicsUnit.Display
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(bmp, New RectangleF(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY,
                                                CSng(page.Width / 25.4), CSng(page.Height / 25.4)))
            End Using
        End Sub
    End Class

End Namespace

Option Strict Off
Option Explicit On

''' <summary>
''' 画面のDPIに合わせたサイズ調整
''' </summary>
Public Module DPIUtil

    ''' <summary>
    ''' 縦方向の拡大率(画面のDPI / 96)
    ''' </summary>
    Public GBL_DPIFactorY As Single = 1

    ''' <summary>
    ''' フォーム内のスプレッドの行高・列幅をDPIに合わせる(フォームごとに1回)
    ''' </summary>
    ''' <param name="poForm">対象フォーム</param>
    ''' <param name="pblResized">調整済みフラグ</param>
    Public Sub gResizeByDPI(ByRef poForm As Form, ByRef pblResized As Boolean)
        ' The factor is refreshed on every call, including for forms already adjusted, so later
        ' layout code reads the DPI of this form's surface. For example, 144 DPI gives 1.5 and 96
        ' gives 1.
        Using g As Graphics = poForm.CreateGraphics()
            GBL_DPIFactorY = g.DpiY / 96
        End Using

        ' Because the flag is ByRef, the caller's variable becomes True after the first pass, and
        ' a second call with it only updates the factor instead of scaling the sizes again.
        If pblResized Then Exit Sub

        mResizeSpread(poForm)
        pblResized = True
    End Sub

    Private Sub mResizeSpread(ByVal poContainer As Control)
        For Each trg As Control In poContainer.Controls
            ' Controls inside a spread are never searched, because only the non-spread branch
            ' recurses.
            If TypeOf trg Is FarPoint.Win.Spread.FpSpread Then
                For k As Integer = 0 To CType(trg, FarPoint.Win.Spread.FpSpread).Sheets.Count - 1
                    Dim sheet As FarPoint.Win.Spread.SheetView = CType(trg, FarPoint.Win.Spread.FpSpread).Sheets(k)
                    For i As Integer = 0 To sheet.RowCount - 1
                        ' Both heights and widths use the vertical factor. CInt rounds, so a
                        ' height of 20 at factor 1.25 becomes 25.
                        sheet.SetRowHeight(i, CInt(sheet.GetRowHeight(i) * GBL_DPIFactorY))
                    Next
                    For i As Integer = 0 To sheet.ColumnCount - 1
                        sheet.SetColumnWidth(i, CInt(sheet.GetColumnWidth(i) * GBL_DPIFactorY))
                    Next
                    For i As Integer = 0 To sheet.ColumnHeader.Rows.Count - 1
                        sheet.ColumnHeader.Rows.Get(i).Height = CInt(sheet.ColumnHeader.Rows.Get(i).Height * GBL_DPIFactorY)
                    Next
                    For i As Integer = 0 To sheet.RowHeader.ColumnCount - 1
                        sheet.RowHeader.Columns.Get(i).Width = CInt(sheet.RowHeader.Columns.Get(i).Width * GBL_DPIFactorY)
                    Next
                Next
            ElseIf trg.Controls.Count > 0 Then
                mResizeSpread(trg)
            End If
        Next
    End Sub

End Module

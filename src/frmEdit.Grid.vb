' Keeps the grid of bars in step with the PVT_DATA record held in memory, and writes that record
' to a Shift-JIS text file. The FarPoint sheet FpSpdGraph1 has five columns, one per tShikkan
' entry, and four 40-row bands, one per target. A cell click sets a benefit value (upper half of a
' band) or a harm value (lower half). mSelectValue stores that value, then repaints it through
' mRedrawRiekiGraphPara, mRedrawParam and mRedrawSa. Column widths hold each column's dPerc: a
' dragged width snaps to whole PVT_MEMORI_WIDTH steps, the other columns are rebalanced to a fixed
' total, and every dPerc is recomputed. PVT_COLUMN_EVENT_STOP is shared state that mutes the width
' handler while code sets widths.
Option Strict Off
Option Explicit On

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "非公開変数"
#End Region

#Region "データセーブ"
    ''' <summary>
    ''' Returns True only when the file was written; when the file cannot be opened it returns
    ''' False, with a message for error 57 or a re-raise for other errors. The layout is: date line,
    ''' quoted case text, one line of four quoted target names, then five lines of name, dPerc and
    ''' four groups of rieki, riekiF and quoted comment.
    ''' </summary>
    Private Function mblSaveData(ByRef ptData As tEditData, _
                                 ByVal pcPath As String) As Boolean

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wcData As String
        Dim wlShikkan As Integer
        Dim wlTaisho As Integer
        Dim iErrCode As Integer

        ' The whole text is built in memory first, so no partial file is written when formatting
        ' fails.
        wcData = ""
        mblSaveData = False

        wcData = wcData & ptData.cHiduke & vbNewLine
        wcData = wcData & mcSetWQuote(ptData.cShoken) & vbNewLine
        For wlTaisho = 0 To 3
            wcData = wcData & mcSetWQuote(ptData.tTaishoH.cName(wlTaisho)) & ","
        Next
        ' Drops the trailing comma left by the loop; each loop always adds at least one field, so
        ' there is always a comma to remove.
        wcData = Microsoft.VisualBasic.Left(wcData, Len(wcData) - 1) & vbNewLine
        For wlShikkan = 0 To 4
            wcData = wcData & mcSetWQuote(ptData.tShikkanH.cName(wlShikkan)) & ","
            wcData = wcData & ptData.tShikkanH.dPerc(wlShikkan) & ","
            For wlTaisho = 0 To 3
                wcData = wcData & ptData.tShikkan(wlShikkan).iRieki(wlTaisho) & ","
                wcData = wcData & ptData.tShikkan(wlShikkan).iRiekiF(wlTaisho) & ","
                wcData = wcData & mcSetWQuote(ptData.tShikkan(wlShikkan).cComment(wlTaisho)) & ","
            Next
            wcData = Microsoft.VisualBasic.Left(wcData, Len(wcData) - 1) & vbNewLine
        Next

        ' The inline error check lets the code tell error 57 apart from other open failures
        ' without leaving the function through ErrTrap-style handling.
        On Error Resume Next
        ' False overwrites any existing file at pcPath rather than appending to it.
        Dim sWriteStream As New System.IO.StreamWriter(pcPath, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
        iErrCode = Err.Number
        On Error GoTo 0
        If iErrCode > 0 Then
            '対象のファイルが開いている場合にエラー
            If iErrCode = 57 Then
                MsgBox("ファイルが開いている可能性があります。" & vbNewLine _
                        & "ファイルを閉じてから、再実行してください。", MsgBoxStyle.Critical, "診療選択肢評価図描画システム")
            Else
                Err.Raise(iErrCode)
            End If
        Else
            sWriteStream.Write(wcData)
            sWriteStream.Close()
            mblSaveData = True
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Function

    ''' <summary>
    ''' Removes every double quote from the value, wraps it in quotes and turns CRLF into the two
    ''' characters \n. This keeps each field on one line, so the comma-separated layout stays
    ''' parseable; for example a"b, newline, c becomes "ab\nc".
    ''' </summary>
    Private Function mcSetWQuote(ByVal pcStr As String) As String
        Dim wcStr As String = pcStr

        wcStr = """" & Replace(wcStr, """", "") & """"
        wcStr = Replace(wcStr, vbNewLine, "\n")

        mcSetWQuote = wcStr
    End Function

#End Region


#Region "SPREAD操作"
    ''' <summary>
    ''' Header clicks are ignored. Any other clicked cell is turned into a rieki or riekiF value by
    ''' mSelectValue.
    ''' </summary>
    Private Sub FpSpdGraph1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FpSpdGraph1.CellClick
        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        If e.ColumnHeader = True Or e.RowHeader = True Then Exit Sub

        Dim wlCol As Long
        Dim wlRow As Long

        wlCol = e.Column
        wlRow = e.Row

        mSelectValue(wlRow, wlCol)

        FpSpdGraph1.Visible = True
        FpSpdGraph1.ResumeLayout()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

' Restores visibility and layout here as well, because the error may have occurred after
' mSelectValue had suspended layout.
ErrTrap:
        FpSpdGraph1.Visible = True
        FpSpdGraph1.ResumeLayout()
        gblFuncStack.DispError("", True)
    End Sub

    ''' <summary>
    ''' Applies the same cell-to-value logic as a click, using the cell the selection is moving to,
    ''' so keyboard navigation also sets values.
    ''' </summary>
    Private Sub FpSpdGraph1_SelectionChanging(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangingEventArgs) Handles FpSpdGraph1.SelectionChanging
        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        Dim wlCol As Long
        Dim wlRow As Long

        wlRow = e.CurrentRow
        wlCol = e.CurrentColumn

        mSelectValue(wlRow, wlCol)

        FpSpdGraph1.Visible = True
        FpSpdGraph1.ResumeLayout()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

ErrTrap:
        FpSpdGraph1.Visible = True
        FpSpdGraph1.ResumeLayout()
        gblFuncStack.DispError("", True)
    End Sub

    ''' <summary>
    ''' Row selects the band (target) and column selects tShikkan. Within band b the centre row is
    ''' b*40+20. Rows above the centre give rieki = centre - row (1 to 20); rows from the centre
    ''' down give riekiF = row - centre + 1 (1 to 20). For example row 45 in band 1 (centre 60) sets
    ''' rieki 15, and row 62 sets riekiF 3.
    ''' </summary>
    Private Sub mSelectValue(ByRef plRow As Long, ByRef plCol As Long)
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wlRow As Long
        Dim wlCol As Long
        Dim wlBand As Long
        Dim wlTaisho As Long
        Dim wlValue As Long

        wlRow = plRow
        wlCol = plCol

        FpSpdGraph1.SuspendLayout()

        ' A row outside all four bands (160 or more) matches no band, so no value is stored and
        ' wlTaisho stays 0.
        For wlBand = 0 To 3
            If (wlBand * 40 <= wlRow And wlRow < (wlBand + 1) * 40) Then
                wlTaisho = wlBand
                wlValue = (wlBand + 1) * 40 - 20
                If (wlBand * 40 <= wlRow And wlRow < wlValue) Then
                    wlValue = wlValue - wlRow
                    ' Choosing the value already stored clears it to 0, so a second click on the
                    ' same cell removes the bar.
                    If wlValue = PVT_DATA.tShikkan(wlCol).iRieki(wlTaisho) Then wlValue = 0
                    PVT_DATA.tShikkan(wlCol).iRieki(wlTaisho) = wlValue
                Else
                    wlValue = wlRow - wlValue + 1
                    If wlValue = PVT_DATA.tShikkan(wlCol).iRiekiF(wlTaisho) Then wlValue = 0
                    PVT_DATA.tShikkan(wlCol).iRiekiF(wlTaisho) = wlValue
                End If
                Exit For
            End If
        Next

        '現在のデータにて、利益の差異を再計算
        mRedrawRiekiGraphPara(wlCol, wlTaisho)
        ' Only the one touched bar is repainted. All value boxes and all sums are refreshed,
        ' because the sums depend on every cell.
        mRedrawParam()
        mRedrawSa()

        FpSpdGraph1.Visible = True
        FpSpdGraph1.ResumeLayout()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

#Region "利益の変更時には一旦全てクリア"
    ''' <summary>
    ''' Repaints all 20 bars (five columns by four bands) from PVT_DATA, for example after a value
    ''' is typed in a text box.
    ''' </summary>
    Private Sub mRedrawRiekiGraph()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        With FpSpdGraph1_Sheet1
            Dim wlShikkan As Long
            Dim wlTaisho As Long

            For wlShikkan = 0 To 4
                For wlTaisho = 0 To 3
                    mRedrawRiekiGraphPara(wlShikkan, wlTaisho)
                Next
            Next

        End With

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    ''' <summary>
    ''' Draws one column of one band. The upper 20 rows are blanked, then rieki rows directly above
    ''' the centre are painted blue. The lower 20 rows are blanked, then riekiF rows from the centre
    ''' downward are painted red.
    ''' </summary>
    Private Sub mRedrawRiekiGraphPara(ByVal plShikkan As Long, ByVal plTaisho As Long)
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        With FpSpdGraph1_Sheet1

            Dim wlRiekiTmp As Long
            Dim wlCenterRow As Long

            ' 40 / 2 is floating division in VB, giving 20.0, so for band 0 the centre row is 20
            ' and for band 3 it is 140.
            wlCenterRow = (plTaisho + 1) * 40 - 40 / 2

            wlRiekiTmp = PVT_DATA.tShikkan(plShikkan).iRieki(plTaisho)
            ' The white range ends at centre - rieki, which is one row into the blue range; that
            ' row is then repainted blue. When rieki is 0 the range reaches the centre row itself,
            ' which the lower-half blanking covers again below.
            .Cells(wlCenterRow - 40 / 2, plShikkan, wlCenterRow - wlRiekiTmp, plShikkan).BackColor = System.Drawing.Color.White
            If (wlRiekiTmp > 0) Then
                .Cells(wlCenterRow - wlRiekiTmp, plShikkan, wlCenterRow - 1, plShikkan).BackColor = System.Drawing.Color.FromArgb(102, 102, 255)
            End If

            ' With riekiF 3 in band 0, rows 20 to 39 are blanked, then rows 20 to 22 are painted
            ' red.
            wlRiekiTmp = PVT_DATA.tShikkan(plShikkan).iRiekiF(plTaisho)
            .Cells(wlCenterRow, plShikkan, wlCenterRow + 40 / 2 - 1, plShikkan).BackColor = System.Drawing.Color.White
            If (wlRiekiTmp > 0) Then
                .Cells(wlCenterRow, plShikkan, wlCenterRow + wlRiekiTmp - 1, plShikkan).BackColor = System.Drawing.Color.FromArgb(255, 51, 51)
            End If

        End With

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

#End Region

    Private Sub mRedrawShikkan()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wlShikkan As Integer

        '画面に執患
        For wlShikkan = 0 To 4
            ' The box name is built from gcColNum2Txt of the column index, so each of the five
            ' name boxes must exist in pnlShikkanName under that name.
            pnlShikkanName.Controls("TxtBoxShikkanName" & gcColNum2Txt(wlShikkan)).Text = PVT_DATA.tShikkanH.cName(wlShikkan)
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

#Region "パラメータ描画系"
    ''' <summary>
    ''' Refreshes the rieki and riekiF text boxes for all 4 targets by 5 columns from PVT_DATA.
    ''' </summary>
    Private Sub mRedrawParam()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wlTaisho As Long
        Dim wlShikkan As Long

        For wlTaisho = 0 To 3
            For wlShikkan = 0 To 4
                mRedrawRiekiPara(wlTaisho, wlShikkan)
            Next
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    Private Sub mRedrawRiekiPara(ByVal plTaisho As Long, ByVal plShikkan As Long)
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        '値メモリ表示

        Dim wcCtrlPrefix As String

        ' Box names follow the pattern TxtBoxTaisyo + target number from 1 + gcColNum2Txt(column),
        ' with the suffix Rieki or Furieki inside panel pnlTaisho + target number.
        wcCtrlPrefix = "TxtBoxTaisyo" & (plTaisho + 1) & gcColNum2Txt(plShikkan)

        With pnlMain.Controls("pnlTaisho" & (plTaisho + 1))
            ' Option Strict Off lets the late-bound Controls lookup take the integer value and
            ' convert it to text.
            .Controls(wcCtrlPrefix & "Rieki").Text = PVT_DATA.tShikkan(plShikkan).iRieki(plTaisho)
            .Controls(wcCtrlPrefix & "Furieki").Text = PVT_DATA.tShikkan(plShikkan).iRiekiF(plTaisho)
        End With

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    ''' <summary>
    ''' For each target, gdCalcRiekiPara is called twice: with False for benefit and True for harm.
    ''' The three labels show benefit, harm and their difference, each formatted through
    ''' strform(value, 6, 2).
    ''' </summary>
    Private Sub mRedrawSa()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wcCtrlPrefix As String
        Dim wlTaisho As Long

        Dim wdRieki As Double
        Dim wdFuRieki As Double

        For wlTaisho = 0 To 3
            wcCtrlPrefix = "lblTaisyo" & wlTaisho + 1
            wdRieki = gdCalcRiekiPara(PVT_DATA, wlTaisho, False)
            With pnlMain.Controls("pnlTaisho" & (wlTaisho + 1))
                .Controls(wcCtrlPrefix & "Rieki").Text = "　利益 (" & strform(wdRieki, 6, 2) & ")"

                wdFuRieki = gdCalcRiekiPara(PVT_DATA, wlTaisho, True)
                .Controls(wcCtrlPrefix & "Furieki").Text = "不利益 (" & strform(wdFuRieki, 6, 2) & ")"

                .Controls(wcCtrlPrefix & "Sa").Text = "【差＝" & strform(wdRieki - wdFuRieki, 6, 2) & "】"
            End With
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub
#End Region

    ''' <summary>
    ''' Sets each column width to dPerc * PVT_SHIKKAN_KETA * PVT_MEMORI_WIDTH, which is the inverse
    ''' of mdGetShikkanVal. Width and dPerc therefore round-trip.
    ''' </summary>
    Private Sub mRedrawColumnWidth()

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wdWidth As Double
        Dim wlCol As Long ' 列

        ' Raising the flag stops the width-changed handler from snapping, rebalancing and
        ' recomputing dPerc while these widths are written from code.
        PVT_COLUMN_EVENT_STOP = True

        For wlCol = 0 To 4
            '新しい幅
            wdWidth = PVT_DATA.tShikkanH.dPerc(wlCol) * PVT_SHIKKAN_KETA * PVT_MEMORI_WIDTH

            FpSpdGraph1_Sheet1.SetColumnWidth(wlCol, wdWidth)
        Next

        PVT_COLUMN_EVENT_STOP = False

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

    End Sub

    Private Sub mRedrawShindanPerc()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wlShikkan As Long

        For wlShikkan = 0 To 4
            ' Shows each column's dPerc through strform(value, 4, 2) in the TxtBoxKakuritsu box
            ' named for that column.
            pnlShindanPerc.Controls("TxtBoxKakuritsu" & gcColNum2Txt(wlShikkan)).Text = strform(PVT_DATA.tShikkanH.dPerc(wlShikkan), 4, 2)
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

    End Sub

    ''' <summary>
    ''' Loads the case text, target names and comments from PVT_DATA into their boxes. The \n
    ''' sequences written by mcSetWQuote are turned back into line breaks for the case text and
    ''' target names; comments are assigned as stored.
    ''' </summary>
    Private Sub mRedrawTextData()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim wlShikkan As Long
        Dim wlTaisho As Long

        '症例名
        txtShoken.Text = Replace(PVT_DATA.cShoken, "\n", vbNewLine)

        'テキスト関連の表示

        For wlShikkan = 0 To 3
            pnlSpd.Controls("txtTaisho" & (wlShikkan + 1)).Text = Replace(PVT_DATA.tTaishoH.cName(wlShikkan), "\n", vbNewLine)
        Next

        For wlTaisho = 0 To 3
            For wlShikkan = 0 To 4
                ' Comment boxes sit in panel pnlComment + target number and are named txtComment +
                ' target number + gcColNum2Txt(column).
                pnlMain.Controls("pnlComment" & (wlTaisho + 1)).Controls("txtComment" & (wlTaisho + 1) & gcColNum2Txt(wlShikkan)).Text = PVT_DATA.tShikkan(wlShikkan).cComment(wlTaisho)
            Next
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    ''' <summary>
    ''' Only the first changed column is passed on. Changes made while PVT_COLUMN_EVENT_STOP is set
    ''' are ignored.
    ''' </summary>
    Private Sub FpSpdGraph1_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FpSpdGraph1.ColumnWidthChanged
        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        If PVT_COLUMN_EVENT_STOP = True Then Exit Sub

        FpSpdGraph_ColumnWidthChangedEvent(e.ColumnList(0).FirstColumn)

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

ErrTrap:
        gblFuncStack.DispError("", True)
    End Sub

    ''' <summary>
    ''' Snaps the dragged column to whole steps and forces the five widths to add up to
    ''' PVT_MEMORI_WIDTH * 100. It then recomputes every dPerc from the widths, so the dPerc values
    ''' always add up to 100 / PVT_SHIKKAN_KETA.
    ''' </summary>
    Private Sub FpSpdGraph_ColumnWidthChangedEvent(ByVal llCol As Long)
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        If PVT_COLUMN_EVENT_STOP = True Then Exit Sub

        Dim wlWidth As Long
        Dim wsWidthBorder As Single
        Dim wlShikki As Long
        Dim wlMemoriWidth As Long
        Dim wlNextWidth As Long
        Dim wlShikkiWidth As Long
        Dim wlRetBaseShikkan As Long

        '列幅_取得
        wlWidth = FpSpdGraph1_Sheet1.GetColumnWidth(CType(llCol, Integer))
        ' Half a step is the rounding border: a width in [M*(2k-1)/2, M*(2k+1)/2) becomes k*M.
        ' With M = 10, a width of 27 falls in [25, 35) and becomes 30.
        wsWidthBorder = PVT_MEMORI_WIDTH / 2

        'メモリ単位に調整
        For wlShikki = 0 To 100
            ' k runs only to 100, so a width at or beyond 100.5 steps is left unrounded; the
            ' rebalancing below then takes the excess from later columns.
            If (wsWidthBorder * (2 * wlShikki - 1) <= wlWidth And wlWidth < wsWidthBorder * (2 * wlShikki + 1)) Then
                wlWidth = wsWidthBorder * wlShikki * 2
                Exit For
            End If
        Next

        FpSpdGraph1_Sheet1.SetColumnWidth(CType(llCol, Integer), wlWidth)

        '表列幅計算
        wlShikkiWidth = 0
        For wlShikki = 0 To 4
            wlShikkiWidth = wlShikkiWidth + FpSpdGraph1_Sheet1.GetColumnWidth(wlShikki)
        Next

        ' Excess width comes from the columns right of the changed one, in order. A column
        ' narrower than the excess is zeroed, and the next column gives the rest. With M = 10 and
        ' a total of 1030, a next column of 20 goes to 0 and the one after loses 10. When the last
        ' column was the one changed, nothing is taken.
        If wlShikkiWidth > PVT_MEMORI_WIDTH * 100 Then
            wlMemoriWidth = wlShikkiWidth - PVT_MEMORI_WIDTH * 100
            For wlShikki = llCol + 1 To 4
                wlRetBaseShikkan = FpSpdGraph1_Sheet1.GetColumnWidth(wlShikki)
                If wlMemoriWidth >= wlRetBaseShikkan Then
                    FpSpdGraph1_Sheet1.SetColumnWidth(wlShikki, 0)
                    wlMemoriWidth = wlMemoriWidth - wlRetBaseShikkan
                Else
                    FpSpdGraph1_Sheet1.SetColumnWidth(wlShikki, wlRetBaseShikkan - wlMemoriWidth)
                    Exit For
                End If

            Next
        ElseIf wlShikkiWidth < PVT_MEMORI_WIDTH * 100 Then
            ' A shortfall all goes to the column just right of the changed one; the last column
            ' (read-only, not resizable) takes its own.
            wlNextWidth = PVT_MEMORI_WIDTH * 100 - wlShikkiWidth
            wlShikki = Math.Min(llCol + 1, 4)
            FpSpdGraph1_Sheet1.SetColumnWidth(wlShikki, FpSpdGraph1_Sheet1.GetColumnWidth(wlShikki) + wlNextWidth)
        End If

        'セルの情報に反映
        For wlShikki = 0 To 4
            ' dPerc is written back for all five columns, because rebalancing may have changed
            ' columns other than the dragged one.
            PVT_DATA.tShikkanH.dPerc(wlShikki) = mdGetShikkanVal(FpSpdGraph1_Sheet1.GetColumnWidth(wlShikki))
        Next

        '診療実施確率も変える
        mRedrawShindanPerc()

        ' Widths changed the dPerc values, so the value boxes and the benefit, harm and difference
        ' labels are refreshed; the bars themselves are unchanged.
        mRedrawParam()
        mRedrawSa()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    ''' <summary>
    ''' Turns a pixel width into dPerc by dividing by the step width, then by PVT_SHIKKAN_KETA; 30
    ''' steps give 30 / PVT_SHIKKAN_KETA.
    ''' </summary>
    Private Function mdGetShikkanVal(ByVal plWidth As Long) As Double
        mdGetShikkanVal = ((plWidth / PVT_MEMORI_WIDTH) / PVT_SHIKKAN_KETA)
    End Function

#End Region

#Region "値変更"
    ''' <summary>
    ''' Enter commits the typed value at once by running the same logic as leaving the box.
    ''' </summary>
    Private Sub TxtBoxRieki_KeyDownEvent(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim KeyCode As Short = e.KeyCode

        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        If KeyCode = Keys.Return Then Call TxtBoxRieki_LeaveEvent(sender, New System.EventArgs)

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

ErrTrap:
        gblFuncStack.DispError("", True)
    End Sub

    ''' <summary>
    ''' Range-checks and normalises the text, writes the cleaned text back to the box, and stores
    ''' its Val in the rieki or riekiF slot named by the box's Tag. The box already shows the new
    ''' value, so only the bars and sums are redrawn.
    ''' </summary>
    Private Sub TxtBoxRieki_LeaveEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        Dim wcVal As String

        Dim wlTaisho As Long
        Dim wlShikkan As Long
        Dim wblFurieki As Boolean

        ' The range check runs before gcChgVal, so the value that gets stored has passed both.
        Call giCheckValRange(sender)
        wcVal = gcChgVal(CStr(sender.Text))
        sender.Text = wcVal

        ' Tag decides which array slot receives the value; a box without the expected Tag fields
        ' points at the wrong slot.
        Call mGetValIndex(sender, wlShikkan, wlTaisho, wblFurieki)

        With PVT_DATA.tShikkan(wlShikkan)
            If wblFurieki = True Then
                .iRiekiF(wlTaisho) = Val(wcVal)
            Else
                .iRieki(wlTaisho) = Val(wcVal)
            End If
        End With

        '対象症例
        Call mRedrawRiekiGraph()
        Call mRedrawSa()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

ErrTrap:
        gblFuncStack.DispError("", True)
    End Sub

    '********************************************************************************
    '*  関数 : mGetValIndex()
    '* ------------------------------------------------------------------------------
    '*  返り値 : なし
    '*
    Private Sub mGetValIndex(ByRef sender As Object, ByRef plShikkan As Long, ByRef plTaisho As Long, ByRef pblFurieki As Boolean)
        Dim wcTag As String

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        wcTag = ""

        plShikkan = 0
        plTaisho = 0
        pblFurieki = False

        wcTag = sender.Tag

        plTaisho = gcMidDelim(wcTag, 5)
        plShikkan = gcMidDelim(wcTag, 6)
        ' Any nonzero Val of field 7 gives True, which selects riekiF; 0 or empty text gives
        ' False, which selects rieki.
        pblFurieki = Val(gcMidDelim(wcTag, 7))

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    '********************************************************************************
    '*  関数 : mGetShindanIndex()
    '* ------------------------------------------------------------------------------
    '*  返り値 : なし
    '*
    Private Sub mGetShindanIndex(ByRef sender As Object, ByRef plShikkan As Long)
        Dim wcTag As String

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        wcTag = ""

        plShikkan = 0

        wcTag = sender.Tag

        plShikkan = gcMidDelim(wcTag, 5)

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub

    ''' <summary>
    ''' Characters that giNumkeyPress rejects (it returns 0 for them) are replaced by Chr(0) and
    ''' marked Handled, so the box never receives them.
    ''' </summary>
    Private Sub TxtBoxRieki_KeyPressEvent(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        '利益と不利益
        If giNumkeyPress(KeyAscii) = 0 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
        '* KeyPressイベントプロシージャの終わり

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

ErrTrap:
        gblFuncStack.DispError("", True)
    End Sub

    ''' <summary>
    ''' Enter commits the probability box through TxtBoxShindan_LeaveEvent, as if focus had left it.
    ''' </summary>
    Private Sub TxtBoxShindan_KeyDownEvent(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim KeyCode As Short = e.KeyCode

        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrTrap
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        If KeyCode = Keys.Return Then Call TxtBoxShindan_LeaveEvent(sender, New System.EventArgs)

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub

ErrTrap:
        gblFuncStack.DispError("", True)
    End Sub

#End Region

End Class

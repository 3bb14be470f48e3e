' Edit form lifecycle: loading prepares and lays out the graph sheet and its surroundings, the
' buttons set an end flag, and closing decides from that flag whether to ask the user before
' leaving. Load keeps a baseline copy of PVT_DATA in PVT_DATA2, and FormClosing compares the two
' to detect unsaved edits; a successful save refreshes the baseline. The sheet width is fixed at
' 100 scale units of PVT_MEMORI_WIDTH pixels, and the other controls and the tick marks are placed
' from that width. Text typed into the free-text boxes reaches PVT_DATA only through
' mRestoreTextData, so print, save and close call it first.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "変数宣言部"
    ''' <summary>
    ''' Stores the data the form edits; Load takes its baseline from PVT_DATA, so this must run
    ''' before the form is shown.
    ''' </summary>
    Public Sub gSetEditData(ByRef ptData As tEditData)
        Me.PVT_DATA = ptData
    End Sub

#End Region

#Region "フォームロード"
    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        gResizeByDPI(Me, PVTDPIResize)

        PVT_DATA2.Initialize()
        ' Baseline for change detection: FormClosing compares PVT_DATA against it with Diff, and
        ' CmdBtnSave_Click replaces it after a successful save.
        PVT_DATA2 = PVT_DATA.Clone()

        '//診断選択肢の幅の総和を計算（１ドットあたりのmm数）
        Dim datWidthCol As Long
        ' Pixels per scale unit are the total column width divided by 100, floored. For example,
        ' columns totalling 523 px give 5, and mDPILayout then trims the sheet to 500 px of data
        ' area, dropping the 23-pixel remainder.
        datWidthCol = 0
        Dim i As Long
        For i = 0 To FpSpdGraph1_Sheet1.Columns.Count - 1
            datWidthCol = datWidthCol + FpSpdGraph1_Sheet1.GetColumnWidth(i)
        Next i

        PVT_MEMORI_WIDTH = Math.Floor(datWidthCol / 100)    'DPI補正後の目盛り幅
        ' Number of scale units across the sheet. mDPILayout multiplies it by PVT_MEMORI_WIDTH, so
        ' both values must be set before that call.
        PVT_SHIKKAN_KETA = 100

        '//DPI対応による拡張
        Call mDPILayout()

        'CNWを選択した時のイベントを止める
        PVT_COLUMN_EVENT_STOP = False

        KeyPreview = True   'キーイベントの設定（function keyを使うために必要）

        Call setSPDDefaultCursor(FpSpdGraph1)   'シートをロックする

        ' The panel stays hidden and sheet layout is suspended while the redraws run; the error
        ' path restores both so the form is never left with a hidden sheet.
        pnlSpd.Visible = False  'スプレッドを見えないようにする
        FpSpdGraph1.SuspendLayout()

        ' Column widths are set first, before the graph and the other areas are redrawn on top of
        ' them.
        Call mRedrawColumnWidth()   '//比較対象幅を決定
        Call mRedrawRiekiGraph() '//利益グラフを再描画
        Call mRedrawShindanPerc() '//確率欄を再描画
        Call mRedrawParam()
        Call mRedrawSa()
        Call mRedrawShikkan()

        Call mRedrawTextData()

        Call mAddHandler()

        ' Tick marks are drawn after mDPILayout, because their positions come from
        ' PVT_MEMORI_WIDTH and from the row heights that mDPILayout adjusts.
        Call mDrawScale()

        'スプレッドのヘッダに文字を設定
        With FpSpdGraph1_Sheet1.ColumnHeader
            For i = 0 To 4
                ' ChrW(12288) is the ideographic (full-width) space, so each header gets a second
                ' line that holds only that character.
                .Cells(0, i).Text = gcColNum2Txt(i) & ControlChars.NewLine & ChrW(12288)
            Next i
        End With

        Dim hWork As Integer

        hWork = Screen.GetWorkingArea(Me).Height
        ' A form taller than the screen's working area is shrunk to 2 px less than that area, and
        ' the main panel is fitted to the new client height.
        If hWork <= Me.Height Then
            Me.Height = hWork - 2
            pnlMain.Height = Me.ClientSize.Height - 2
        End If

        'スプレッドを見えるようにする
        pnlSpd.Visible = True
        FpSpdGraph1.ResumeLayout()
        Me.ActiveControl = txtShoken
        '//一見フォーカスが表示されていないように見えるので文字列の先頭にフォーカスがあるように設定
        txtShoken.SelectionStart = 0

        ' The default end flag is Quit, so closing from the title bar follows the Quit path in
        ' FormClosing, which always asks for confirmation.
        PVT_ENDFLG = ci_END_Quit

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:
        pnlSpd.Visible = True
        FpSpdGraph1.ResumeLayout()

        Call gblFuncStack.DispError("", True)

    End Sub

#End Region

#Region "DPI対応の拡張"

    Private Sub mDPILayout()
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

        Dim i As Long
        Dim Cnt As Long

        '//DPI対応
        Dim dpiResizeItem As Integer
        dpiResizeItem = 1

        '//スプレッドの横幅を可変状態にしてから幅を設定
        Dim Width As Long
        ' Width ends up as the old sheet width minus the new one: positive when the sheet shrank,
        ' negative when it grew. The new width is the two row-header columns plus 100 units plus
        ' 3; headers of 60 and 40 px with 5-px units give 603, and an old width of 650 leaves
        ' Width = 47.
        Width = FpSpdGraph1.Width
        FpSpdGraph1.Width = FpSpdGraph1_Sheet1.RowHeader.Columns.Get(0).Width + FpSpdGraph1_Sheet1.RowHeader.Columns.Get(1).Width + PVT_SHIKKAN_KETA * PVT_MEMORI_WIDTH + 3

        pnlSpd.Width = FpSpdGraph1.Width + 3
        Width = Width - FpSpdGraph1.Width

        ' Together with the line above, the panel is 7 px wider than the sheet.
        pnlSpd.Width = pnlSpd.Width + 4

        '//コメント欄（共通）
        '//コメント欄移動
        pnlShikkanName.Width = pnlShikkanName.Width - Width
        ' Name boxes B to E move by a share of the change that grows from column to column: E
        ' moves by the full amount, D by 3/4, C by 1/2, B by 1/4, and A stays put. With Width =
        ' 47, D moves 35.25, which becomes 35 when assigned to the integer Left.
        lblE.Left = lblE.Left - Width
        TxtBoxShikkanNameE.Left = TxtBoxShikkanNameE.Left - Width
        lblD.Left = lblD.Left - Width / 4 * 3
        TxtBoxShikkanNameD.Left = TxtBoxShikkanNameD.Left - Width / 4 * 3
        lblC.Left = lblC.Left - Width / 4 * 2
        TxtBoxShikkanNameC.Left = TxtBoxShikkanNameC.Left - Width / 4 * 2
        lblB.Left = lblB.Left - Width / 4
        TxtBoxShikkanNameB.Left = TxtBoxShikkanNameB.Left - Width / 4

        '//コメントの文字列幅移動の代入
        If Width > 0 Then
            ' The comment panels and buttons move left only when the sheet shrank; when it grew,
            ' they keep their positions.
            lblComment.Left = lblComment.Left - Width
            pnlComment1.Left = pnlComment1.Left - Width
            pnlComment2.Left = pnlComment2.Left - Width
            pnlComment3.Left = pnlComment3.Left - Width
            pnlComment4.Left = pnlComment4.Left - Width
            pnlButton.Left = pnlButton.Left - Width
        End If

        '//背景
        pnlMain.Width = pnlMain.Width - Width
        ' The main panel and the form itself shrink by the same amount, or grow when Width is
        ' negative.
        Me.Width = Me.Width - Width

        '//FpSpreadの表示範囲が不足している場合、自動的に範囲を広げるのを抑止する
        '//診療選択肢の幅の総和を計算（１ドットあたりのmm数）
        dpiResizeItem = 1
        Dim spdHeight As Long
        spdHeight = 0

        Dim intReductionRow As Long
        intReductionRow = 0

        Dim rowlayoutHeight As Long
        With FpSpdGraph1_Sheet1

            ' Compares the actual sheet height (row 0's height times the row count) with the
            ' default row height scaled by the DPI factor times the row count. The absolute
            ' difference is the number of rows to correct by one pixel: one pixel less when the
            ' sheet is too tall (dpiResizeItem = 1), one pixel more when it is too short (-1).
            rowlayoutHeight = (.Rows.Default.Height * GBL_DPIFactorY * .RowCount)
            spdHeight = .GetRowHeight(0) * .RowCount
            intReductionRow = spdHeight - rowlayoutHeight

            dpiResizeItem = IIf(intReductionRow >= 0, 1, -1)

            intReductionRow = intReductionRow * dpiResizeItem

            For i = 0 To intReductionRow - 1
                Cnt = 0

                ' Spreads the single-pixel corrections over the sheet instead of piling them on
                ' one row. i = 0..7 changes rows 0, 40, 80, 120, 20, 60, 100, 140; i = 8..15
                ' changes those rows plus 2; i = 16 starts again at row 4.
                Select Case i Mod 16
                    Case 0, 1, 2, 3, 8, 9, 10, 11
                        Cnt = 40 * (i Mod 4) + Math.Floor(i / 8) * 2
                    Case 4, 5, 6, 7, 12, 13, 14, 15
                        Cnt = 40 * (i Mod 4) + Math.Floor(i / 8) * 2 + 20
                End Select

                .SetRowHeight(Cnt, .GetRowHeight(Cnt) - dpiResizeItem)

            Next


            FpSpdGraph1.Height = FpSpdGraph1.Height + 1
        End With


        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)
    End Sub

#End Region

#Region "目盛り描画"
    Private Sub mDrawScale()

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

        Dim i As Long
        Dim haba As Integer
        Dim Height As Integer

        Dim Cnt As Integer
        Dim Pic As System.Windows.Forms.PictureBox


        With FpSpdGraph1_Sheet1
            ' haba is the x position where the data area starts, and Height is the bottom of the
            ' column header. The ticks are copies of the four template PictureBoxes, parented to
            ' pnlSpd and brought to the front over the sheet.
            haba = .RowHeader.Columns.Get(0).Width + .RowHeader.Columns.Get(1).Width
            Height = .ColumnHeader.Rows.Get(0).Height
        End With

        '//縦軸目盛（大）
        For i = 0 To 100 Step 10
            ' Eleven large ticks, one every 10 units at haba + unit × i. With haba = 100 and 5-px
            ' units, i = 50 lands at 350. The ticks at 0 and 100 are moved half their width
            ' inward, toward the data area.
            Pic = New System.Windows.Forms.PictureBox
            With Pic
                .Size = picVMemoriL.Size
                .BackColor = picVMemoriL.BackColor
                .Parent = pnlSpd
                .Left = CInt(haba + PVT_MEMORI_WIDTH * i)
                If (i = 0) Then
                    .Left = CInt(.Left + .Width / 2)
                ElseIf (i = 100) Then
                    .Left = CInt(.Left - .Width / 2)
                End If
                .Top = Height - .Height
                .BringToFront()
            End With

            ' Only the local reference is cleared; the PictureBox stays in pnlSpd.Controls through
            ' its Parent.
            Pic = Nothing
        Next i

        '//縦軸目盛（小）
        For i = 5 To 100 Step 10
            ' Small ticks at 5, 15 … 95 fall midway between the large ones.
            Pic = New System.Windows.Forms.PictureBox
            With Pic
                .Size = picVMemoriS.Size
                .BackColor = picVMemoriS.BackColor
                .Parent = pnlSpd
                .Left = CInt(haba + PVT_MEMORI_WIDTH * i)
                .Top = Height - .Height
                .BringToFront()
            End With

            Pic = Nothing
        Next i

        '//横軸目盛（大）
        Cnt = 0
        ' Walks rows 0 to 160 and adds up their heights in Cnt, so each tick sits at the top edge
        ' of its row. With 3-px rows, row 10's large tick is at Height + 30. The tick for row 160
        ' is raised 1 px.
        For i = 0 To 160
            If (i Mod 10 = 0) Then
                Pic = New System.Windows.Forms.PictureBox
                With Pic
                    .Size = picHMemoriL.Size
                    .BackColor = picHMemoriL.BackColor
                    .Parent = pnlSpd
                    .Left = haba - .Width
                    .Top = Height + Cnt
                    If (i = 160) Then
                        .Top = .Top - 1
                    End If
                    .BringToFront()
                End With

                Pic = Nothing
            End If
            Cnt = Cnt + FpSpdGraph1_Sheet1.GetRowHeight(i)
        Next i

        '//横軸目盛（小）
        Cnt = 0
        ' Same walk as above, with a small tick at every even row.
        For i = 0 To 160
            If (i Mod 2 = 0) Then
                Pic = New System.Windows.Forms.PictureBox
                With Pic
                    .Size = picHMemoriS.Size
                    .BackColor = picHMemoriS.BackColor
                    .Parent = pnlSpd
                    .Left = haba - .Width
                    .Top = Height + Cnt
                    If (i = 160) Then
                        .Top = .Top - 1
                    End If
                    .BringToFront()
                End With


                Pic = Nothing
            End If
            Cnt = Cnt + FpSpdGraph1_Sheet1.GetRowHeight(i)
        Next i

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

    End Sub

#End Region

#Region "EnterキーによりTabと同様の効果をもつ為の関数"
    '/* 関数名：frmEdit_KeyDown

    Private Sub frmEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '//説明：キー設定を標準のTabキーとは別にすることによって
        '//      TabOrderを動的に設定する。
        '/*	　　MSの推奨は　KeyDown で実装するとの事		   */
        '/*******************************************************/

        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        If (e.KeyCode = Keys.Enter) Then
            If (e.Control) Then
            End If
        End If


        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:

        Call gblFuncStack.DispError("", True)
    End Sub

    Private Sub mAddHandler()

        ' Attaches shared handlers to text boxes looked up by name and stores comma-separated
        ' parameters in each Tag for those handlers to read. If a control name is not found, the
        ' With block fails and DispError is reached through the caller's error handler.
        Dim i As Long
        Dim j As Long
        Dim Cnt As Long

        Dim str As String
        Dim str2 As String

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

        ' The five probability boxes; the last Tag field is the column index, 0 to 4.
        For Cnt = 0 To 4
            str = "TxtBoxKakuritsu" & gcColNum2Txt(Cnt)
            With pnlShindanPerc.Controls(str)
                AddHandler .KeyDown, AddressOf TxtBoxShindan_KeyDownEvent               'KeyDown
                AddHandler .Leave, AddressOf TxtBoxShindan_LeaveEvent
                AddHandler .KeyPress, AddressOf TxtBoxShindan_KeyPressEvent             'KeyPress

                'TextBoxに必要な情報を格納.Tag又はTagに連結する独自のプロパティなどに格納
                'stringは.Tagに格納可能
                .Tag = "4,2,0,1.00," & Cnt
            End With
        Next

        ' 4 target panels × 5 columns × 2 boxes = 40 boxes. Each Tag ends with target, column and
        ' 0 for Rieki or 1 for Furieki; for example, the Furieki box of panel 2, column 3 gets
        ' "2,0,0,20,1,3,1".
        For i = 0 To 3
            For j = 0 To 4
                str = "TxtBoxTaisyo" & (i + 1) & gcColNum2Txt(j) & "Rieki"
                str2 = "TxtBoxTaisyo" & (i + 1) & gcColNum2Txt(j) & "Furieki"
                With pnlMain.Controls("pnlTaisho" & (i + 1)).Controls(str)
                    AddHandler .KeyDown, AddressOf TxtBoxRieki_KeyDownEvent               'KeyDown
                    AddHandler .Leave, AddressOf TxtBoxRieki_LeaveEvent
                    AddHandler .KeyPress, AddressOf TxtBoxRieki_KeyPressEvent             'KeyPress

                    'TextBoxに必要な情報を格納.Tag又はTagに連結する独自のプロパティなどに格納
                    'stringは.Tagに格納可能
                    .Tag = "2,0,0,20," & i & "," & j & ",0"
                End With

                With pnlMain.Controls("pnlTaisho" & (i + 1)).Controls(str2)
                    AddHandler .KeyDown, AddressOf TxtBoxRieki_KeyDownEvent               'KeyDown
                    AddHandler .Leave, AddressOf TxtBoxRieki_LeaveEvent
                    AddHandler .KeyPress, AddressOf TxtBoxRieki_KeyPressEvent             'KeyPress

                    'TextBoxに必要な情報を格納.Tag又はTagに連結する独自のプロパティなどに格納
                    'stringは.Tagに格納可能
                    .Tag = "2,0,0,20," & i & "," & j & ",1"
                End With

            Next
        Next

        ' Name boxes carry only their column index in Tag.
        For Cnt = 0 To 4
            str = "TxtBoxShikkanName" & gcColNum2Txt(Cnt)
            With pnlShikkanName.Controls(str)
                AddHandler .KeyDown, AddressOf TxtBoxShikkanName_KeyDownEvent               'KeyDown
                AddHandler .Leave, AddressOf TxtBoxShikkanName_LeaveEvent
                AddHandler .KeyPress, AddressOf TxtBoxShikkanName_KeyPressEvent             'KeyPress

                'TextBoxに必要な情報を格納.Tag又はTagに連結する独自のプロパティなどに格納
                'stringは.Tagに格納可能
                .Tag = CStr(Cnt)
            End With
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

    End Sub

#End Region

#Region "キャンセル"
    Private Sub CmdBtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnCancel.Click
        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        ' With Cancel, FormClosing asks only when PVT_DATA differs from the baseline.
        PVT_ENDFLG = ci_END_Cancel

        Me.Close()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:
        Call gblFuncStack.DispError("", True)
    End Sub
#End Region


#Region "終了"
    Private Sub CmdBtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnEnd.Click
        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        ' With Quit, FormClosing always asks for confirmation.
        PVT_ENDFLG = ci_END_Quit

        Me.Close()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:
        Call gblFuncStack.DispError("", True)

    End Sub
#End Region

#Region "プリント"
    Private Sub CmdBtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnPrint.Click
        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        Dim Data As tEditData
        Me.Cursor = Cursors.WaitCursor 'マウスカーソルを砂時計に変更

        ' Text boxes are copied into PVT_DATA first, so the printout includes edits that have not
        ' been saved.
        Call mRestoreTextData()

        ' The print date is set on the value returned by Clone, not on PVT_DATA.
        Data = PVT_DATA.Clone()

        Data.cHiduke = Format(Now(), "yyyy/MM/dd")

        Call gblPrintPreview(Data, 1)

        Me.Cursor = Cursors.Default

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:
        Me.Cursor = Cursors.Default

        Call gblFuncStack.DispError("", True)
    End Sub
#End Region

#Region "フォームのクローズイベント"
    Private Sub FrmEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        ' Once gblQuitFlg is set, later closes skip the confirmation.
        If (gblQuitFlg = True) Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
            Exit Sub
        End If

        Dim iWork As MsgBoxStyle
        Dim sMsg As String

        Call mRestoreTextData()

        '   '//変更が行われていた場合、終了確認を出す
        sMsg = "保存されていないデータがあります。"
        If (PVT_ENDFLG = ci_END_Cancel) Then
            sMsg = "保存されていないデータがあります。" & vbCrLf & "初期メニュー画面に戻ってもよろしいですか？"
        Else
            sMsg = "終了してもよろしいですか？"
        End If
        ' AbortRetryIgnore (2) Or YesNo (4) equals 6, the value MsgBox returns for Yes. When no
        ' dialog is shown, iWork keeps this value and the close goes ahead. This happens when
        ' Cancel is used with no changes.
        iWork = MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNo

        If (PVT_ENDFLG = ci_END_Cancel And PVT_DATA.Diff(PVT_DATA2) = True) _
        Or PVT_ENDFLG = ci_END_Quit Then
            iWork = MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "診療選択肢評価図描画システム")
        End If


        ' Yes, or no dialog at all, lets the form close and shows frmMain again. With Quit, the
        ' global flag is also set.
        If iWork = (MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNo) Then
            If (PVT_ENDFLG = ci_END_Quit) Then
                gblQuitFlg = True

            End If
            frmMain.Show()

        Else    '//「いいえ」を選択（閉じない）
            ' Answering No cancels the close and resets the flag to Quit, so a later title-bar
            ' close asks the quit question.
            PVT_ENDFLG = ci_END_Quit
            e.Cancel = True
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:
        ' On an error the form stays open.
        e.Cancel = True

        Call gblFuncStack.DispError("", True)
    End Sub
#End Region
#Region "保存"

    '//===================================================================================
    Private Sub CmdBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnSave.Click
        ' The current file's folder and name seed the save dialog; with no file yet, the dialog
        ' opens in gcSavePath with an empty name.
        Dim ResultSaveFileDlg As String = ""
        Dim Result As Boolean = False

        Dim initialDirectory As String = ""
        Dim initialFileName As String = ""

        On Error GoTo catchError
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)

        Dim dataPath As String

        dataPath = PVT_DATA.cDataPath

        Call mRestoreTextData()

        If (dataPath = "") Then
            initialDirectory = gcSavePath
            initialFileName = ""
        Else
            initialDirectory = gcGetDirectoryName(dataPath)
            initialFileName = System.IO.Path.GetFileName(dataPath)
        End If

        '//保存ファイル名を取得
        ResultSaveFileDlg = gcGetSaveFilePath("csv(*.csv)|*.csv", initialDirectory, initialFileName)

        ' An empty result means the dialog was dismissed, and nothing is saved.
        If (ResultSaveFileDlg <> "") Then   '//ファイル名が指定されていたら
            PVT_DATA.cDataPath = ResultSaveFileDlg
            Result = mblSaveData(PVT_DATA, ResultSaveFileDlg)
            If (Result = True) Then
                ' After a successful save, the baseline is refreshed so a later Cancel close does
                ' not warn, and the main form shows the new file name.
                PVT_DATA2 = PVT_DATA.Clone()
                frmMain.TxtBoxFileName.Text = ResultSaveFileDlg
                MsgBox("保存処理が完了しました。", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "診療選択肢評価図描画システム")
            End If
        End If


        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, True)
        Exit Sub

catchError:
        Call gblFuncStack.DispError("", True)
    End Sub

    '//１セットのデータに書き込み処理
    Private Sub mRestoreTextData()

        ' Copies the findings text, the four target names and the 4 × 5 comment boxes into
        ' PVT_DATA. Print, save and close call it before they read PVT_DATA.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

        '//診療の保存
        PVT_DATA.cShoken = txtShoken.Text

        '//対象の保存
        For i As Long = 0 To 3
            ' In VB, + binds tighter than &, so "txtTaisho" & i + 1 gives txtTaisho1 for i = 0.
            ' Comment box txtComment2 plus the column text for j = 2 fills
            ' tShikkan(2).cComment(1).
            PVT_DATA.tTaishoH.cName(i) = pnlSpd.Controls("txtTaisho" & i + 1).Text
            For j As Long = 0 To 4
                PVT_DATA.tShikkan(j).cComment(i) = pnlMain.Controls("pnlComment" & i + 1).Controls("txtComment" & i + 1 & gcColNum2Txt(j)).Text
            Next
        Next


        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name, False)

    End Sub
#End Region

End Class

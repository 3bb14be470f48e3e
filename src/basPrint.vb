' Builds a two-page chart report through the shared goCoRepObj object, then prints it, shows it in
' a preview form, or writes an output file such as a PDF. Which of these happens depends on a
' status value: 0 prints, 1 previews, and 2 or above writes a file. gblPrintPreview stores the
' edit data and the layout constants in module fields, checks the printer, and calls miExecPrint.
' miExecPrint runs Prn_Initialize (output file choice and report setup), then mPrintShikkanData
' (both pages), then a termination call, in that order. The drawing helpers read PVT_DATA and the
' PVT_ coordinate fields, so they only make sense after gblPrintPreview has set them; afterwards
' gDispPreviewOrPDF and gFrmPreviewActivate use the file name kept in PVTTempFile.
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Module basPrint
    Private Const MODULE_NAME As String = "basPrint"
    '印刷用ステータス
    Private PVTPrintStatus As Short
    '印刷用一時ファイル
    Private PVTTempFile As String
    ''' <summary>
    ''' Copy of the caller's edit data, set by gblPrintPreview and read by every drawing helper; the
    ''' second page works on a clone, so this copy keeps the real shares.
    ''' </summary>
    Private PVT_DATA As basType.tEditData
    ''' <summary>
    ''' 印刷上位置（ユーザーキャリブレーション）
    ''' </summary>
    Private PVTtop As Short
    ''' <summary>
    ''' 印刷左位置（ユーザーキャリブレーション）
    ''' </summary>
    Private PVTleft As Short
    'プレビュー用
    Private PVT_FrmPreview As Object

    ''' <summary>
    ''' Left and top edge of the chart area in report units; every coordinate is multiplied by 100
    ''' just before it is passed to a report call.
    ''' </summary>
    Private PVT_X_DEF As Single
    Private PVT_Y_DEF As Single
    ''' <summary>
    ''' Right and bottom edge of the chart area; X from 65 to 190 gives 125 units of width and Y
    ''' from 55 to 215 gives 160 units of height.
    ''' </summary>
    Private PVT_X_DEF2 As Single
    Private PVT_Y_DEF2 As Single
    ''' <summary>
    ''' Width of one percent on the horizontal axis: (190 - 65) / 100 = 1.25, so a column with share
    ''' 0.2 is 1.25 * 0.2 * 100 = 25 units wide.
    ''' </summary>
    Private PVT_W_DEF As Single
    ''' <summary>
    ''' Height of one scale step: (215 - 55) / 40 / 4 = 1.0, so each of the four row bands is 40
    ''' steps (40 units) tall and a value of 10 is drawn 10 units high.
    ''' </summary>
    Private PVT_H_DEF As Single

    Private PVT_H_ALL As Single
    ''' <summary>
    ''' Y position where the column labels and vertical dividers start, just above the chart top at
    ''' PVT_Y_DEF.
    ''' </summary>
    Private PVT_VLINE_Y_DEF As Single

    ''' <summary>
    ''' X position where the left axis labels of mDrawGraphScale begin, 15 units left of the chart
    ''' edge.
    ''' </summary>
    Private PVT_X_RIEKI As Single

    '機能      : 印刷の実行及びプレビュー/PDF出力し（共通関数呼び出し)、
    '　　　　　   印刷のステータスを返す
    '返り値    : 0 = 印刷成功
    Public Function gblPrintPreview(ByRef ptData As basType.tEditData, ByVal piStatus As Short) As Boolean
        ' Returns True only when the output step finished with a result of 4 or less; if the
        ' printer check fails it returns False and shows no message.
        gblPrintPreview = False

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack()
        End If

        '例外トラップ設定
        On Error GoTo ExceptionCatch

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        gblPrintPreview = Constants.vbFalse

        'データセット
        PVT_DATA = ptData

        PVT_X_DEF = 65 'できるだけの大きさ
        PVT_Y_DEF = 55 'できるだけの大きさ
        PVT_X_DEF2 = 190
        PVT_Y_DEF2 = 215
        PVT_W_DEF = (PVT_X_DEF2 - PVT_X_DEF) / 100 'できるだけの大きさ
        PVT_H_DEF = (PVT_Y_DEF2 - PVT_Y_DEF) / 40 / 4  'できるだけの大きさ

        PVT_VLINE_Y_DEF = 48.85

        PVT_X_RIEKI = 50 '0.1mm単位

        PVTPrintStatus = piStatus

        Dim lRet As Short

        ' A nonzero check result ends the function with False before any report setup or temporary
        ' file is created.
        lRet = goCoRepObj.Wrap_CoPrinterReadyCheck(PVTPrintStatus)     '印刷の準備ができているか調査？！
        If lRet <> 0 Then    '準備中だったら
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
            Exit Function
        End If

        ' miExecPrint returns 0 on success, 9 when initialisation fails or the save dialog is
        ' cancelled, or the nonzero code from a page output.
        lRet = miExecPrint()
        ' Results above 4 skip the display and fall through into ExceptionCatch, so they get the
        ' same message and termination as a runtime error.
        If lRet <= 4 Or lRet = 0 Then
            'プレビュー呼び出し
            Call gDispPreviewOrPDF(lRet, PVTPrintStatus, PVTTempFile, PVT_FrmPreview, "診療選択肢評価図", "診療選択肢評価図")
            'プレビュー
            Call gFrmPreviewActivate(PVT_FrmPreview)
            gblPrintPreview = Constants.vbTrue
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
            Exit Function
        End If

ExceptionCatch:
        Dim sMSG As String
        ' The function result stays False on this path; Wrap_ExceptionTerm ends the report job
        ' after the message.
        sMSG = "処理中にエラーが発生しました。" & vbCrLf & "印刷を中止します。"
        gblFuncStack.DispError(sMSG, True)
        goCoRepObj.Wrap_ExceptionTerm(WorkBuffer(0))
        Exit Function
    End Function
    ''' <summary>
    ''' Shows and brings forward the preview form made by gDispPreviewOrPDF; for print and file
    ''' output the form is Nothing and nothing is shown.
    ''' </summary>
    Public Sub gFrmPreviewActivate(ByRef poFrmPreview As Object)
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbTrue)

        If Not poFrmPreview Is Nothing Then
            poFrmPreview.Show()
            poFrmPreview.Activate()
            'プレビューの見栄えの調節
            poFrmPreview.FormActivate()
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbTrue)

    End Sub
    ''' <summary>
    ''' Acts only when the output result is 4 or less. Status 1 builds a new preview form on the
    ''' temporary file, and status 2 asks whether to open the written PDF. The created form, or
    ''' Nothing, is handed back through poFrmPreview and replaces whatever the caller held.
    ''' </summary>
    Public Sub gDispPreviewOrPDF(ByVal piRet As Short, ByVal piPrintStatus As Short, ByVal pcTempFile As String, ByRef poFrmPreview As Object, _
                         ByVal pcPVTitle As String, ByVal pcPrnDialogTitle As String)
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbFalse)

        Dim oFrmPreview As Object   'プレビューフォーム
        Dim lAnswer As Integer      'PDF出力後に表示するかどうか→はい or いいえ

        oFrmPreview = Nothing
        If piRet <= 4 Then
            If piPrintStatus = 1 Then
                'プレビュー 
                oFrmPreview = New frmPreview
                With oFrmPreview
                    ' For preview, pcTempFile is the .RSI name made by giSetObjFileName; the form
                    ' loads it as its document.
                    .CrView1.DocumentFileName() = pcTempFile
                    .text = pcPVTitle
                    .formload()
                End With
            ElseIf piPrintStatus >= 2 Then
                If piPrintStatus = 2 Then
                    lAnswer = MsgBox("出力したPDFファイルを表示しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, pcPrnDialogTitle)
                End If
                ' For a status above 2 no question is asked, lAnswer stays 0 and the file is not
                ' opened.
                If lAnswer = MsgBoxResult.Yes Then
                    ' Opens the written file with the program associated with its extension.
                    System.Diagnostics.Process.Start(pcTempFile)
                End If
            End If
        End If

        poFrmPreview = oFrmPreview
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbTrue)

    End Sub

    ''' <summary>
    ''' プレビュー印刷の実行
    ''' </summary>
    ''' <returns>0 = 正常終了, 0以外 = エラー</returns>
    ''' <remarks></remarks>
    Private Function miExecPrint() As Short
        ' An initialisation result above 4 becomes 9 and no page is drawn, while results up to 4
        ' go on to drawing. In this function each path makes one termination call: Wrap_CoTerm
        ' when everything returned 0, Wrap_ExceptionTerm otherwise.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbFalse)
        Dim sRetPrtRec As Short
        Dim iRet As Short     ' 関数戻り値

        sRetPrtRec = 0
        '帳票フォームファイルのパスを作成
        Dim strFormPath As String = "診療選択肢表.cfx"

        '帳票印字初期設定
        iRet = Prn_Initialize(strFormPath)
        If (iRet > 4) Then
            sRetPrtRec = 9      '印刷初期設定エラー
        Else
            '評価図印字
            iRet = mPrintShikkanData()
            If iRet <> 0 Then
                sRetPrtRec = iRet   '印刷エラー
            Else
                If sRetPrtRec = 0 Then
                    iRet = goCoRepObj.Wrap_CoTerm(WorkBuffer(0))
                End If
            End If
        End If
        miExecPrint = sRetPrtRec
        If sRetPrtRec <> 0 Then
            iRet = goCoRepObj.Wrap_ExceptionTerm(WorkBuffer(0))
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbFalse)
    End Function

    '機能      : 診療選択肢表を印刷する
    '返り値    : 0  = 印刷成功
    '           0以外  = 印刷失敗
    Private Function mPrintShikkanData() As Short
        ' Emits two pages on the same form. The first shows layers 2 and 3 with the real data,
        ' filled bars and the axis scale. The second hides layers 2 and 3, shows layer 4, and
        ' draws titles and cell comments with every share set to 0.2. Returns the code of the
        ' first failing page output, or 0 when both pages succeed.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Dim iRet As Short
        iRet = goCoRepObj.Wrap_CoSetFont(400, 400, 4, 0, 0, WorkBuffer(0))  '0.01pt単位  'フォント指定

        Dim i As Long, cData As String
        Dim dData As basType.tEditData

        '(1)データレイヤ印字
        iRet = goCoRepObj.Wrap_CoLayerVisible("レイヤ4", False)
        iRet = goCoRepObj.Wrap_CoLayerVisible("レイヤ3", True)     'パラメータ表示
        iRet = goCoRepObj.Wrap_CoLayerVisible("レイヤ2", True)     '選択肢印字 
        iRet = goCoRepObj.Wrap_CoActiveLayer("レイヤ1")   '描画レイヤ

        ' Values, titles and bars use the 400 font set above; only the axis scale drawn afterwards
        ' uses the smaller 325 font.
        Call mDrawValue(PVT_DATA)                      '端末入力にて選択する各診療科各選択時の起こりうるすべての各病理率と影響
        Call mDrawStringField(PVT_DATA)                'タイトル部分
        Call mDrawGraphComment(PVT_DATA, Constants.vbTrue)    '選択肢とそのコメントをグラフに書き出す

        iRet = goCoRepObj.Wrap_CoSetFont(325, 325, 4, 0, 0, WorkBuffer(0))  '図の軸周りの文字を小さくする

        Call mDrawGraphScale()                         'x軸とy軸の外枠、目盛り、目盛り数値を描画する


        iRet = goCoRepObj.Wrap_CoPrintOut(WorkBuffer(0))     'ページの発行

        If iRet <> 0 Then GoTo INT_ERR

        ' Restores the larger font before the second page, because the scale drawing left the 325
        ' size active.
        iRet = goCoRepObj.Wrap_CoSetFont(400, 400, 4, 0, 0, WorkBuffer(0))

        '(2)非表示レイヤ印字
        iRet = goCoRepObj.Wrap_CoLayerVisible("レイヤ4", Constants.vbTrue)
        iRet = goCoRepObj.Wrap_CoLayerVisible("レイヤ3", Constants.vbFalse)     'パラメータ表示
        iRet = goCoRepObj.Wrap_CoLayerVisible("レイヤ2", Constants.vbFalse)     '選択肢印字
        iRet = goCoRepObj.Wrap_CoActiveLayer("レイヤ1")   '描画レイヤ

        ' The clone leaves PVT_DATA's real shares intact; with all five shares at 0.2, every
        ' column is 25 units wide, giving the comment text equal room.
        dData = PVT_DATA.Clone()      '非表示レイヤにプレビューとして、利益の確率をすべて1/5として印刷する
        For i = 0 To 4
            dData.tShikkanH.dPerc(i) = 0.2                'すべて1/5でデータ作成
        Next
        ' True sends the row target names to the txtTaishoC fields instead of txtTaisho.
        Call mDrawStringField(dData, True)
        ' False writes the comment text boxes and draws no filled bars.
        Call mDrawGraphComment(dData, Constants.vbFalse)

        iRet = goCoRepObj.Wrap_CoPrintOut(WorkBuffer(0))     'ページの発行
        If iRet <> 0 Then GoTo INT_ERR


' Reached both on a page output failure and after the second page, so iRet holds either the
' failing code or the last output result.
INT_ERR:
        mPrintShikkanData = iRet

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

    End Function
    '診療科グループグラフ
    Private Function mDrawValue(ByRef ptData As basType.tEditData) As Short
        ' Fills the first page's data fields: the five column shares, then the 4 × 5 grid of
        ' benefit and harm values, then each row's share-weighted totals and their difference.
        ' Field names combine gcColNum2Txt(i) for the column with j + 1 for the row, so rows are
        ' numbered 1 to 4.
        Dim iRet As Short
        Dim cData As String
        Dim i As Long, j As Long
        Dim dRieki As Double
        Dim dFuRieki As Double

        cData = ""

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        'パラメータ
        For i = 0 To 4
            iRet = goCoRepObj.Wrap_CoPrintDataField("txtKakuritsu" & gcColNum2Txt(i), strform(ptData.tShikkanH.dPerc(i), 5, 2), WorkBuffer(0))
        Next

        For j = 0 To 3
            For i = 0 To 4
                cData = strform(ptData.tShikkan(i).iRieki(j), 2, 0)
                iRet = goCoRepObj.Wrap_CoPrintDataField("txtTaishoR" & gcColNum2Txt(i) & (j + 1), cData, WorkBuffer(0))
                cData = strform(ptData.tShikkan(i).iRiekiF(j), 2, 0)
                iRet = goCoRepObj.Wrap_CoPrintDataField("txtTaishoF" & gcColNum2Txt(i) & (j + 1), cData, WorkBuffer(0))
            Next
        Next


        For j = 0 To 3
            '利益
            dRieki = gdCalcRiekiPara(ptData, j, False)
            cData = strform(dRieki, 5, 2)
            iRet = goCoRepObj.Wrap_CoPrintDataField(("txtTaishoR" & CStr(j + 1)), cData, WorkBuffer(0))
            '不利益
            dFuRieki = gdCalcRiekiPara(ptData, j, True)
            cData = strform(dFuRieki, 5, 2)
            iRet = goCoRepObj.Wrap_CoPrintDataField(("txtTaishoF" & CStr(j + 1)), cData, WorkBuffer(0))
            '差
            cData = strform(dRieki - dFuRieki, 6, 2) & " "
            iRet = goCoRepObj.Wrap_CoPrintDataField(("txtTaishoSa" & CStr(j + 1)), cData, WorkBuffer(0))
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)
        ' The returned value is the result of the last field call only.
        Return iRet
    End Function

    ''' <summary>
    ''' Writes the date, the five column names, the four row target names and the findings text.
    ''' With pblComment the row names go to txtTaishoC and txtTaisho is cleared, otherwise the
    ''' reverse, so each name appears in one of the two fields per page.
    ''' </summary>
    Private Function mDrawStringField(ByRef ptData As basType.tEditData, Optional ByVal pblComment As Boolean = False) As Short
        Dim iRet As Short
        Dim iWidth As Short
        Dim cData As String
        Dim i As Long, j As Long

        cData = ""

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        '作成日
        cData = ptData.cHiduke
        iRet = goCoRepObj.Wrap_CoPrintDataField("txtYMD", cData, WorkBuffer(0))
        '診療科
        For i = 0 To 4
            cData = ptData.tShikkanH.cName(i)
            iRet = goCoRepObj.Wrap_CoPrintDataField("txtShikkanName" & gcColNum2Txt(i), cData, WorkBuffer(0))
        Next
        '対象
        For j = 0 To 3
            cData = ptData.tTaishoH.cName(j)
            If pblComment Then
                iRet = goCoRepObj.Wrap_CoPrintTextField("txtTaisho" & (j + 1), "", WorkBuffer(0))
                iRet = goCoRepObj.Wrap_CoPrintTextField("txtTaishoC" & (j + 1), cData, WorkBuffer(0))
            Else
                iRet = goCoRepObj.Wrap_CoPrintTextField("txtTaisho" & (j + 1), cData, WorkBuffer(0))
                iRet = goCoRepObj.Wrap_CoPrintTextField("txtTaishoC" & (j + 1), "", WorkBuffer(0))
            End If
        Next
        '所見
        cData = ptData.cShoken
        iRet = goCoRepObj.Wrap_CoPrintTextField("txtShoken", cData, WorkBuffer(0))

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)
        Return iRet
    End Function

    'グラフの選択肢の枠を書く
    'グラフ内にコメントを書く
    'グラフ内に塗りつぶし
    Private Function mDrawGraphComment(ByRef ptData As basType.tEditData, ByVal pblFill As Boolean) As Short
        ' Walks the five columns from left to right, each as wide as its share of the 125-unit
        ' width, across four 40-unit row bands. With pblFill it draws a 25% box upward from the
        ' band midline for the benefit value and a 50% box downward for the harm value. Without
        ' it, it writes each cell's comment in a text box filling the band. After every column it
        ' writes the column label and draws a divider at the running total of shares.
        Dim iRet As Short


        Dim cData As String
        Dim i As Long, j As Long
        Dim dBoxX As Double, dBoxY As Double, dBoxW As Double, dBoxH As Double, _
            dBoxHzure As Double, dBoxHzure2 As Double
        Dim dPerX As Double

        cData = ""

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        iRet = goCoRepObj.Wrap_CoSetLine(0, 1, WorkBuffer(0))    '実線、細線

        dPerX = 0
        dBoxX = PVT_X_DEF
        For i = 0 To 4

            ' Example: a share of 0.3 gives 1.25 * 0.3 * 100 = 37.5 units.
            dBoxW = (PVT_W_DEF * ptData.tShikkanH.dPerc(i)) * 100
            For j = 0 To 3

                ' Top of band j is 55 + 40j, so the bands start at 55, 95, 135 and 175.
                dBoxHzure = PVT_Y_DEF + PVT_H_DEF * 40 * j
                If pblFill Then

                    ' Band midline, 20 units below the band top: 75, 115, 155 or 195, the same
                    ' heights as the position lines in mDrawGraphScale.
                    dBoxY = dBoxHzure + PVT_H_DEF * 40 / 2

                    iRet = goCoRepObj.Wrap_CoSetLine(0, 75, WorkBuffer(0))
                    iRet = goCoRepObj.Wrap_CoSetPattern(4, WorkBuffer(0))       '黒25％

                    ' dBoxHzure is reused here as the bar height: with PVT_H_DEF at 1.0, a benefit
                    ' of 10 at j = 0 gives a box from Y 65 to 75, sent as 6500 to 7500.
                    dBoxHzure = ptData.tShikkan(i).iRieki(j) * PVT_H_DEF
                    iRet = goCoRepObj.Wrap_CoPrintBox(CInt(dBoxX * 100), CInt((dBoxY - dBoxHzure) * 100), CInt((dBoxX + dBoxW) * 100), CInt(dBoxY * 100), 0, WorkBuffer(0))
                    iRet = goCoRepObj.Wrap_CoSetPattern(5, WorkBuffer(0))       '黒50％
                    dBoxHzure2 = ptData.tShikkan(i).iRiekiF(j) * PVT_H_DEF
                    iRet = goCoRepObj.Wrap_CoPrintBox(CInt(dBoxX * 100), CInt((dBoxY) * 100), CInt((dBoxX + dBoxW) * 100), CInt((dBoxY + dBoxHzure2) * 100), 0, WorkBuffer(0))
                Else
                    cData = ptData.tShikkan(i).cComment(j)
                    ' The text box starts 1 unit right of the column edge and is 0.85 unit
                    ' narrower than the column, keeping the text off the divider lines.
                    iRet = goCoRepObj.Wrap_CoPrintTextBox(CInt((dBoxX + 1) * 100), CInt((dBoxHzure) * 100), CInt((dBoxW - 0.85) * 100), CInt(PVT_H_DEF * 40 * 100), 1, 1, 1, cData, WorkBuffer(0))

                End If
            Next
            iRet = goCoRepObj.Wrap_CoPrintTextBox(CInt((dBoxX + 0.5) * 100), CInt(PVT_VLINE_Y_DEF * 100), CInt(dBoxW * 100), CInt((PVT_H_DEF * 40 * 100)), 1, 1, 1, gcColNum2Txt(i), WorkBuffer(0))
            '積算
            dPerX = dPerX + (ptData.tShikkanH.dPerc(i)) * 100
            '描線
            dBoxX = PVT_X_DEF + PVT_W_DEF * dPerX
            iRet = goCoRepObj.Wrap_CoSetLine(0, 1, WorkBuffer(0))
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt(dBoxX * 100), CInt(PVT_VLINE_Y_DEF * 100), CInt(dBoxX * 100), CInt(PVT_Y_DEF2 * 100), WorkBuffer(0))
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)
        Return iRet
    End Function
    ''' <summary>
    ''' Draws the fixed axis decoration of the first page from the layout fields alone, without
    ''' reading any data. The grid, left ticks, row labels and top percent ticks use the same
    ''' PVT_W_DEF and PVT_H_DEF steps as the bars, so they line up with mDrawGraphComment.
    ''' </summary>
    Private Function mDrawGraphScale() As Short
        Dim iRet As Short


        Dim cData As String
        Dim i As Long, j As Long
        Dim dBoxX As Double, dBoxY As Double, _
            dBoxXStr As Double, dBoxWidth As Double

        cData = ""

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        dBoxX = PVT_X_DEF
        dBoxY = PVT_Y_DEF
        '目盛り表示
        iRet = goCoRepObj.Wrap_CoSetLine(2, 1, WorkBuffer(0))
        ' Every second step from 2 to 158 gives 79 grid lines, at Y 57, 59 and so on up to 213, in
        ' the line style set just above.
        For j = 2 To 159 Step 2
            dBoxY = PVT_Y_DEF + PVT_H_DEF * j
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt(dBoxX * 100), CInt(dBoxY * 100), CInt(PVT_X_DEF2 * 100), CInt(dBoxY * 100), WorkBuffer(0))
        Next

        iRet = goCoRepObj.Wrap_CoSetLine(0, 1, WorkBuffer(0))

        ' Short solid ticks reaching 1.2 units left of the chart, at the same heights as the grid
        ' lines.
        For j = 2 To 159 Step 2
            dBoxY = PVT_Y_DEF + PVT_H_DEF * j
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt((dBoxX - 1.2) * 100), CInt(dBoxY * 100), CInt(dBoxX * 100), CInt(dBoxY * 100), WorkBuffer(0))
        Next

        '位置表示
        iRet = goCoRepObj.Wrap_CoSetLine(0, 50, WorkBuffer(0))
        ' j = 20, 60, 100 and 140 are the four band midlines (Y 75, 115, 155, 195); each gets a
        ' line from X 50 to the chart edge, with benefit text above it and harm text below it.
        For j = 20 To 159 Step 40
            dBoxY = PVT_Y_DEF + PVT_H_DEF * j
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt((PVT_X_RIEKI) * 100), CInt(dBoxY * 100), CInt(dBoxX * 100), CInt(dBoxY * 100), WorkBuffer(0))
            dBoxXStr = PVT_X_RIEKI + 2
            iRet = goCoRepObj.Wrap_CoPrintTextBox(CInt((dBoxXStr) * 100), CInt(((dBoxY) - 7) * 100), 1000, CInt(((dBoxY) - 3) * 100), 1, 3, 1, "利益", WorkBuffer(0))
            iRet = goCoRepObj.Wrap_CoPrintTextBox(CInt((dBoxXStr) * 100), CInt(((dBoxY) - 3) * 100), 1000, CInt((dBoxY) * 100), 1, 3, 1, "↑", WorkBuffer(0))
            iRet = goCoRepObj.Wrap_CoPrintTextBox(CInt((dBoxXStr) * 100), CInt((dBoxY) * 100), 1000, CInt(((dBoxY) + 3) * 100), 1, 3, 1, "↓", WorkBuffer(0))
            iRet = goCoRepObj.Wrap_CoPrintTextBox(CInt((dBoxXStr) * 100), CInt(((dBoxY) + 4) * 100), 1000, CInt(((dBoxY) + 8) * 100), 1, 3, 1, "不利益", WorkBuffer(0))
        Next

        '４０点線
        For j = 20 To 159 Step 40
            dBoxY = PVT_Y_DEF + PVT_H_DEF * j
            ' Redraws the midlines across the whole chart with the line setting used for the
            ' labels, on top of the dashed grid.
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt(dBoxX * 100), CInt(dBoxY * 100), CInt(PVT_X_DEF2 * 100), CInt(dBoxY * 100), WorkBuffer(0))
        Next

        iRet = goCoRepObj.Wrap_CoSetLine(0, 1, WorkBuffer(0))
        ' Ten steps of 10 percent (12.5 units) put long ticks at X 77.5, 90 and so on up to 190,
        ' rising 2 units above the chart top, with 1-unit ticks halfway between them at 71.25,
        ' 83.75 and so on.
        For j = 1 To 10 Step 1
            dBoxX = dBoxX + PVT_W_DEF * 10
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt(dBoxX * 100), CInt((PVT_Y_DEF - 2) * 100), CInt(dBoxX * 100), CInt(PVT_Y_DEF * 100), WorkBuffer(0))
            dBoxWidth = dBoxX - PVT_W_DEF * 5
            iRet = goCoRepObj.Wrap_CoPrintLine(CInt(dBoxWidth * 100), CInt((PVT_Y_DEF - 1) * 100), CInt(dBoxWidth * 100), CInt(PVT_Y_DEF * 100), WorkBuffer(0))
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)
        Return iRet
    End Function
    ''' <summary>
    ''' パラメータの積算より利益の値を計算するメソッド
    ''' </summary>
    Function gdCalcRiekiPara(ByRef ptData As basType.tEditData, ByVal plTaisho As Long, ByVal pblFurieki As Boolean) As Double
        ' Share-weighted sum over the five columns of the benefit value, or of the harm value when
        ' pblFurieki is True, for row plTaisho, which must be 0 to 3. Shares that do not sum to 1
        ' scale the result by their total.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Dim dTemp As Double
        Dim i As Long

        dTemp = 0#
        For i = 0 To 4
            If Not pblFurieki Then
                dTemp = dTemp + ptData.tShikkan(i).iRieki(plTaisho) * ptData.tShikkanH.dPerc(i)
            Else
                dTemp = dTemp + ptData.tShikkan(i).iRiekiF(plTaisho) * ptData.tShikkanH.dPerc(i)
            End If
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Return dTemp
    End Function

    ''' <summary>CFXファイルの切り替え</summary>
    Public Function miChangeForm(ByRef pcCFXFile As String) As Short
        ' Switches the report to another form file under UserAppDataPath, reapplies the top offset
        ' and outputs the form. PVTtop is set by Prn_Initialize, so it is 0 before the first
        ' initialisation. Only the final call's result is returned.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Dim iRet As Short             ' 関数戻り値
        Dim strFormPath As String     ' FORMのパス格納用

        iRet = 0
        strFormPath = clsDataPath.UserAppDataPath & "\" & pcCFXFile
        iRet = goCoRepObj.Wrap_CoChangeForm(strFormPath, WorkBuffer(0))

        iRet = goCoRepObj.Wrap_CoSetLong(9, PVTtop, WorkBuffer(0))
        iRet = goCoRepObj.Wrap_CoPrintForm("", WorkBuffer(0))

        miChangeForm = iRet

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

    End Function

    ''' <summary>
    ''' Chooses the output file, then sets up the report with the form path, the output path and a
    ''' fixed calibration offset. A cancelled save dialog returns 9 without touching the report
    ''' object; otherwise the result comes from the last setting call.
    ''' </summary>
    Private Function Prn_Initialize(ByRef pcCFXFile As String) As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Dim lHwnd As Integer
        Dim lHdc As Integer
        Dim iCalLeft As Short
        Dim iCalTop As Short
        Dim lLeft As Integer
        Dim lTop As Integer
        Dim lSx As Integer
        Dim lSy As Integer
        Dim iRet As Short             ' 関数戻り値
        Dim lPrnStatus As Integer     ' 印刷ステータス
        Dim cFormPath As String     ' FORMのパス格納用
        Dim lFHeight As Integer

        iRet = 0

        '印刷位置のキャリブレーション
        iCalTop = 4
        iCalLeft = 7

        lHwnd = 0
        lHdc = 0

        Dim lScale As Integer = 100

        '基になるFORMファイルを決定する
        lPrnStatus = glGetPrintStatus(PVTPrintStatus)

        ' Calibration of 7 left and 4 top becomes 700 and 400 in scaled units; both are also kept
        ' in PVTleft and PVTtop for later form changes.
        lLeft = iCalLeft * 100
        lTop = iCalTop * 100

        PVTleft = lLeft
        PVTtop = lTop

        lSx = 0
        lSy = 0
        Dim lFWidth As Integer = 0
        lFHeight = 0

        '帳票フォームファイルのパスを作成
        cFormPath = clsDataPath.UserAppDataPath & "\" & pcCFXFile

        'PDF出力ファイル取得用
        Dim cOutPath As String = ""

        'オブジェクト初期設定
        If giSetObjFileName(frmEdit, PVTPrintStatus, "診療選択肢評価図", cOutPath, PVTTempFile) = 999 Then
            iRet = 9
        Else
            ' giSetObjFileName has filled cOutPath and PVTTempFile by this point; cOutPath is
            ' passed to the initialisation as the output destination.
            iRet = goCoRepObj.Wrap_CoSetPrinterDriver(1, WorkBuffer(0))

            iRet = goCoRepObj.Wrap_CoINITNAME(lHwnd, lHdc, lPrnStatus, lScale, lLeft, lTop, lSx, lSy, lFWidth, lFHeight, cFormPath, cOutPath, WorkBuffer(0), "診療選択肢評価図")

            iRet = goCoRepObj.Wrap_CoSetLong(2, 60, WorkBuffer(0))
            iRet = goCoRepObj.Wrap_CoSetLong(4, 1, WorkBuffer(0))
            iRet = goCoRepObj.Wrap_CoSetLong(10, -2147483630, WorkBuffer(0)) 'もとのプリンタの設定にもどす
            iRet = goCoRepObj.Wrap_CoSetLong(11, -2147483643, WorkBuffer(0)) 'もとのプリンタの設定にもどす
            iRet = goCoRepObj.Wrap_CoSetLong(5, 1, WorkBuffer(0))  '２０ｍｍの場所
            iRet = goCoRepObj.Wrap_CoSetString(6, "x", WorkBuffer(0))
        End If

        '以上固定------------------------------------------------------------------------------
        Prn_Initialize = iRet

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)
        Exit Function

    End Function

    ''' <summary>
    ''' Maps this module's status to the value passed to the report initialisation: 0 gives 1, 1
    ''' gives 1000, and any other value, including PDF status 2, gives 2000.
    ''' </summary>
    Public Function glGetPrintStatus(ByVal piPrintStatus As Short) As Integer
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Dim iStatus As Integer

        If piPrintStatus = 0 Then
            iStatus = 1
        ElseIf piPrintStatus = 1 Then
            iStatus = 1000
        Else
            iStatus = 2000
        End If

        glGetPrintStatus = iStatus

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)
    End Function
    '機能 : 印刷形態により印刷処理時の初期設定(プレビュー、印刷、プレビュー＆印刷)
    '引数 : poForm              i  呼び出し元Form
    '       piPrintStatus       i  印刷形態
    '       pcPDFTitle          i  PDF出力の場合のファイルタイトル
    '       pcOutf              o　出力ファイル名
    '       pcTempFile          o　一時ファイル名

    Public Function giSetObjFileName(ByRef poForm As Form, ByVal piPrintStatus As Short, ByVal pcPDFTitle As String, _
                                    ByRef pcOutf As String, ByRef pcTempFile As String) As Short

        ' Decides the output file by status. Status 1 creates the temporary folder and names the
        ' file after the current time to the second, with extension .RSI; status 2 and above show
        ' a save dialog. Both paths set pcTempFile to that name, while status 0 leaves pcTempFile
        ' unchanged. Returns 999 only when the save dialog is not confirmed with OK.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

        Dim cTempPath As String
        Dim iRet As Short
        Dim lAnswer As Integer

        iRet = 0

        If piPrintStatus = 0 Then   '共通初期設定・通常印刷
            pcOutf = 0
        ElseIf piPrintStatus = 1 Then   '共通初期値設定・プレビュー
            '一時フォルダを作成してプレビューファイル名を作成
            cTempPath = gcTempPath
            System.IO.Directory.CreateDirectory(cTempPath)
            pcOutf = cTempPath & Format(Now(), "yyyyMMddHHmmss") & ".RSI"

            pcTempFile = pcOutf   ' 一時ファイル名のバックアップ

        Else                        '共通ステータス設定・PDFファイル出力
            poForm.Activate()    '対象となる親FORMを指定する

            'Saveダイアログ設定
            Dim oSaveDialog As New System.Windows.Forms.SaveFileDialog()

            ' Only status 2 gets the PDF title, default name and filter; a higher status shows the
            ' dialog with its default settings.
            If piPrintStatus = 2 Then
                oSaveDialog.Title = "PDF出力"
                oSaveDialog.FileName = pcPDFTitle & ".pdf"
                oSaveDialog.Filter = "PDF ﾃﾞｰﾀ (*.pdf)|*.pdf"
            End If

            oSaveDialog.FilterIndex = 1
            oSaveDialog.RestoreDirectory = True
            '既存データを上書き保存可能且つ上書き保存に対するアラート有り
            oSaveDialog.CheckFileExists = False
            oSaveDialog.OverwritePrompt = True

            'Open押下時処理
            lAnswer = oSaveDialog.ShowDialog()
            'ファイル名により保存時処理
            If lAnswer = DialogResult.OK Then
                pcOutf = oSaveDialog.FileName
                pcTempFile = pcOutf   ' 一時ファイル名のバックアップ
            Else
                iRet = 999  'エラーコード設定
            End If
        End If
        giSetObjFileName = iRet

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, False)

    End Function

    '機能      : 引数にて受け取った名称のプリンコントロールを設定する
    'pcName       : プリンタ名
    Public Function gblSetPrinter(ByVal pcName As String) As Boolean
        ' An empty name discards and recreates the shared report object; any other name selects
        ' that printer on the existing object. Returns True on success, while a runtime error
        ' shows a message asking for the printer to be set again and returns False.
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack()
        End If

        '例外トラップ設定
        On Error GoTo ExceptionCatch

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        gblSetPrinter = Constants.vbFalse

        Dim iRet As Integer

        gblSetPrinter = Constants.vbFalse   'エラー（基本）
        If pcName = "" Then
            'clsCoRepクラスを開放
            goCoRepObj = Nothing
            'clsCoRepクラスのインスタンス化
            goCoRepObj = New clsCoRep
        Else
            iRet = goCoRepObj.Wrap_CoSetPrinter(pcName)   ' プリンタコントロールの選択
        End If

        gblSetPrinter = Constants.vbTrue   '正常
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, Constants.vbTrue)

        Exit Function
ExceptionCatch:
        gblFuncStack.DispError("プリンターの設定に失敗しました。" & Constants.vbCrLf & _
                                "環境設定で使用できるプリンターを再設定してください。", True)
        Exit Function
    End Function
End Module

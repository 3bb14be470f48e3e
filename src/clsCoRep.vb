' Wraps a CnDraw engine behind functions that return status codes, so callers can start a print or
' file job, fill and draw on a form, and end the job. The constructor creates the engine and a
' text template once per instance. Wrap_CoINIT or Wrap_CoINITNAME then start a job and open a
' form, and the field, list and drawing methods work on that form. They use the line, pattern,
' transparency, frame and font state kept in private fields, and Wrap_CoPrintOut, Wrap_CoTerm or
' Wrap_CoAbort finish the job. A method that fails maps a negative status to a Japanese message,
' sets its result to 8 and raises a numbered error whose source Wrap_CoReport_CHKERR recognises.
' The printer-selection methods, including the preview pair, refuse to run while a job or form is
' open, so they belong before initialisation or after termination.
Option Strict Off
Option Explicit On

Imports Hos.CnDraw
Imports Hos.CnDraw.Constants

Friend Class clsCoRep

    '-------------------------------------------------------
    '機能:印刷の向き
    '-------------------------------------------------------
    ''' <summary>
    ''' Cosetprinterdriverのための、ラッパー関数
    ''' </summary>
    ''' <param name="lngOrientation">印刷の向き, 1:縦 それ以外は横</param>
    Public Function Wrap_CoSetPrinterDriver(ByVal lngOrientation As Integer, ByRef wrk As Integer) As Integer
        ' Applies the orientation only when both the engine and an active printer exist. If either
        ' is missing, nothing changes and the call still ends on the normal path with 0.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoSetPrinterDriver = 0

        'CnDrawのプリンター設定が正しく取得できていないため
        If PVTCnDraw IsNot Nothing Then
            If PVTCnDraw.ActivePrinter IsNot Nothing Then
                If lngOrientation = 1 Then
                    PVTCnDraw.ActivePrinter.Orientation = ConOrientation.conVertical
                Else
                    PVTCnDraw.ActivePrinter.Orientation = ConOrientation.conHorizontal
                End If
            End If
        End If

        ' status keeps its default value 0, so the checks below take the success branch and the
        ' method returns 0 through ExitFunc.
        Dim status As Short
        Dim errMessage As String
        errMessage = ""

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status = 0 Then
            'CB_OK
            Wrap_CoSetPrinterDriver = 0
        ElseIf status = -1 Then
            'CB_ALREADY_INIT
            errMessage = "CoInit関数コール済み"
        ElseIf status = -4 Then
            'CB_MEMORY_ALLOCATION_ERROR
            errMessage = "メモリ確保エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理(正常）
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Exit処理(異常）
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Else
            Wrap_CoSetPrinterDriver = 8
            Err.Number = 1022
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function


    ''' <summary>
    ''' Runs once from the constructor. It resets the init flag and the saved printer name, then
    ''' creates and initializes the CnDraw engine and the CnText template that the font setters and
    ''' the text-drawing methods share. PVTCnDraw is an instance field, so it is Nothing at this
    ''' point in a new object and the block below runs for every instance.
    ''' </summary>
    Private Sub Class_Initialize()
        On Error GoTo L0
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        PVTCoInitFlag = False
        PVTSavePrinterName = ""

        'CnDraw初期化
        If PVTCnDraw Is Nothing Then

            ' Initialize is called before any other engine member is used. Every later method
            ' reads PVTCnDraw, and the printer methods go through its ActivePrinter and
            ' CnPrinters.
            PVTCnDraw = New Hos.CnDraw.CnDraw
            PVTCnDraw.Initialize()

            'テキストオブジェクトの初期設
            PVTCnText = New Hos.CnDraw.Object.CnText
            ' The template starts with the same Gothic face for full-width and half-width text.
            ' Wrap_CoSetFont and Wrap_CoCreateFont overwrite these names, and the text-drawing
            ' methods copy them onto each new text object.
            PVTCnText.ZenFontName = "ＭＳ ゴシック"
            PVTCnText.HanFontName = "ＭＳ ゴシック"
            ' Transparency and frame start on. These are the same values Wrap_CoINIT and
            ' Wrap_CoINITNAME restore each time a job starts.
            PVTTransparent = True
            PVTFrame = True

            'マネージド描画モードをオンにする
            PVTCnDraw.ManagedMode = True

        End If

        Exit Sub
' Only a runtime error raised after On Error reaches this label; the normal path leaves earlier
' through Exit Sub.
L0:
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Sub


    '-------------------------------------------------------
    '関数名:Class_Initialize
    '機能:クラスのイベントプロシージャ
    '-------------------------------------------------------
    Public Sub New()
        ' Construction goes through Class_Initialize, so the engine and the text template exist
        ' before any Wrap_ method can be called.
        Class_Initialize()
    End Sub


    '-------------------------------------------------------
    Private Const MODULE_NAME As String = "clsCoRep"
    '-------------------------------------------------------
    Private PVTCoInitFlag As Boolean
    ''' <summary>
    ''' Written as Err.Source on every error this class raises. Wrap_CoReport_CHKERR compares
    ''' Err.Source with it to tell this class's errors from other errors.
    ''' </summary>
    Private Const PVTCONSTERRSOURCE As String = "COReportClass"
    ''' <summary>
    ''' Holds the previously active printer's name while Wrap_CoPreviewReady has switched to another
    ''' printer. Wrap_CoPreviewFinish restores that printer when the value is not empty and then
    ''' clears it.
    ''' </summary>
    Private PVTSavePrinterName As String 'プリンタの設定をバックアップ(プレビュー処理用)

    ''' <summary>
    ''' Created in Class_Initialize and never set to Nothing in this class. It can be Nothing here
    ''' only when its creation failed and the On Error handler there absorbed the error.
    ''' </summary>
    Private PVTCnDraw As Hos.CnDraw.CnDraw                'CnDrawインスタンス
    ''' <summary>
    ''' Set by the two init methods and by Wrap_CoChangeForm, and cleared by Wrap_CoChangeForm,
    ''' Wrap_CoAbort and Wrap_CoTerm. Most field and drawing methods return -1 while it is Nothing,
    ''' and the printer setters refuse to run while it is set.
    ''' </summary>
    Private PVTCnForm As CnForm                           'Cnフォームインスタンス
    ''' <summary>
    ''' Set when an init method creates a job and cleared after AbortJob or EndJob succeeds. A job
    ''' that is not Nothing is how the class tests for a started session, and it also blocks
    ''' Wrap_CoSetPrinter and Wrap_CoSetSettings.
    ''' </summary>
    Private PVTCnJob As CnJob                             'Cnジョブインスタンス
    ''' <summary>
    ''' The list field chosen by Wrap_CoAllocListBuffer. Wrap_CoSetListData writes cells into it,
    ''' and Wrap_CoPrintListBuffer clears it, after which Wrap_CoSetListData returns -2 until
    ''' another allocation.
    ''' </summary>
    Private PVTCnListField As Hos.CnDraw.Object.CnListField 'Cn一覧フィールドPVTCnListField

    ''' <summary>
    ''' The current line style. The init methods and Wrap_CoPrintForm reset it to solid,
    ''' Wrap_CoSetLine changes it, and it is read by every line, box, circle, arc, chord and pie
    ''' drawn afterwards.
    ''' </summary>
    Private PVTLineStyle As ConLineStyle                  '描画線種
    ''' <summary>
    ''' The line width as passed to Wrap_CoSetLine; it is reset to 1 together with the style.
    ''' </summary>
    Private PVTLineWidth As Long                          '描画線幅
    ''' <summary>
    ''' The fill pattern for boxes, circles, arcs, chords and pies. The init methods and
    ''' Wrap_CoPrintForm reset it to conPatternNoFill, and Wrap_CoSetPattern changes it.
    ''' </summary>
    Private PVTPattern As ConFillPattern                  '描画パターン
    ''' <summary>
    ''' The text template. It is never passed to Draw itself; it holds the font names, widths,
    ''' heights, bold and italic that Wrap_CoPrintText and Wrap_CoPrintTextBox copy onto each new
    ''' text object.
    ''' </summary>
    Private PVTCnText As Hos.CnDraw.Object.CnText
    ''' <summary>
    ''' A copy of the form offsets given to the init methods or to Wrap_CoSetLong kinds 8 and 9. It
    ''' is kept so that Wrap_CoChangeForm can apply the same offsets to the next form it opens.
    ''' </summary>
    Private PVTOffsetX As Long
    Private PVTOffsetY As Long

    ''' <summary>
    ''' Toggled by Wrap_CoSetLong kinds 3 and 4. Transparency is applied to lines and to filled
    ''' shapes, while frame is applied only to boxes, circles, arcs, chords and pies.
    ''' </summary>
    Private PVTTransparent As Boolean
    Private PVTFrame As Boolean

    '-------------------------------------------------------
    '機能:プログラムの初期処理
    '-------------------------------------------------------
    Public Function Wrap_CoINIT(ByVal hwnd As Integer, ByVal hdc As Integer, ByVal outdev As Integer, ByVal scl As Integer, ByVal mx As Integer, ByVal my As Integer, ByVal sx As Integer, ByVal sy As Integer, ByVal fwidth As Integer, ByVal fheight As Integer, ByVal fname As String, ByVal oname As String, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Starts an output job and opens the form named fname. outdev picks the target: 1 is the
        ' printer, and 1000, 2000, 3000 and 4000 are file jobs of four types written to oname,
        ' while 2 and any other value give -1. Each branch repeats the same steps: create the job,
        ' call StartJob, call OpenForm, apply mx and my as offsets, and reset the drawing state.
        ' Negative statuses raise error 1001.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoINIT = 0

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'CoREport処理部
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Select Case outdev
            ' Window output is refused, which gives -1 and error 1001 with the output-destination
            ' message.
            Case 2
                'Windowには出力できません
                status = -1
            Case 1 'プリンターに出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnPrintOutJob
                    ' A CnException from the job constructor or from StartJob reaches the outer
                    ' handler and gives -11. A failure in OpenForm is handled by the inner Try
                    ' instead, so the two causes get different statuses.
                    PVTCnDraw.StartJob(PVTCnJob)

                    'フォーム オープン
                    Try
                        ' On a form-open failure, Exit Select skips the offsets and defaults, and
                        ' the check after the Select aborts the job that was just started.
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    ' The offsets are also kept in fields so that Wrap_CoChangeForm can reapply
                    ' them; for example, mx 200 and my 150 carry over to the next form.
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    ' Each new job starts from solid lines of width 1, no fill, transparency on
                    ' and frame on, whatever earlier calls had set.
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    ' PVTCnJob was assigned before StartJob ran, so after -11 it still refers to
                    ' the new job object. The job checks in the other methods therefore see a job.
                    status = -11
                End Try
            ' The file branches differ only in the ConFileType passed with oname: conPrnFile here,
            ' and conTiffFile, conImageFile and conPdfFile for 2000, 3000 and 4000.
            Case 1000 'ファイルに出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conPrnFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try
            Case 2000 'tiffファイルで出力 
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conTiffFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try
            Case 3000 'イメージファイルで出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conImageFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try
            Case 4000 'pdfファイルで出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conPdfFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try
            ' Any other outdev value, such as 0 or 5, is handled like window output and gives -1.
            Case Else
                status = -1
        End Select
        ' A form that does not open ends the job started for it.
        If status = -3 Then Call Wrap_CoAbort(wrk)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        ' Only a fully successful start sets PVTCoInitFlag, which Wrap_ExceptionTerm checks before
        ' it aborts. Wrap_CoAbort, including the call made above after a -3, and a clean
        ' Wrap_CoTerm clear the flag again.
        If status = 0 Then
            '正常終了
            PVTCoInitFlag = True

        ElseIf status = -1 Then
            '出力先にWindowは指定できません
            errMessage = "出力先パラメータエラー"
        ElseIf status = -2 Then
            errMessage = "フォームファイル名レングスエラー "
        ElseIf status = -3 Then
            'CB_FORM_OPEN_ERROR
            errMessage = "フォームファイル名オープンエラー "
        ElseIf status = -4 Then
            errMessage = "プリンタデバイスコンテキスト取得エラー "
        ElseIf status = -5 Then
            errMessage = "ウインドウ作成エラー "
        ElseIf status = -6 Then
            errMessage = "ウインドウ作成エラー "
        ElseIf status = -7 Then
            errMessage = "プリンタドライバ設定エラー "
        ElseIf status = -8 Then
            errMessage = "パラメータエラー "
        ElseIf status = -9 Then
            errMessage = "メモリ確保エラー "
        ElseIf status = -10 Then
            errMessage = "フォームバージョンエラー "
        ElseIf status = -11 Then
            errMessage = "印刷ジョブ開始エラー "
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            ' The result is set to 8 before Err.Raise. The raise then leaves the method as an
            ' exception that carries number 1001, the source constant and the message chosen
            ' above, without reaching ExitFunc.
            Wrap_CoINIT = 8
            Err.Number = 1001
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function


    '-------------------------------------------------------
    '機能:プログラムの初期処理(プリンタ指定）
    '-------------------------------------------------------
    Public Function Wrap_CoINITNAME(ByVal hwnd As Integer, ByVal hdc As Integer, ByVal outdev As Integer, ByVal scl As Integer, ByVal mx As Integer, ByVal my As Integer, ByVal sx As Integer, ByVal sy As Integer, ByVal fwidth As Integer, ByVal fheight As Integer, ByVal fname As String, ByVal oname As String, ByRef wrk As Integer, ByRef dname As String) As Integer

        ' Same as Wrap_CoINIT except that dname is passed as a second argument to StartJob. The
        ' outdev codes, the steps in each branch, the status values and error 1001 are the same.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoINITNAME = 0

        Dim status As Short

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'CoREport処理部
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Select Case outdev

            Case 2 'Windowに出力
                'Windowに出力不可とする
                status = -1
            Case 1 'プリンタに出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnPrintOutJob
                    ' dname is passed to StartJob for every output type, file jobs included.
                    PVTCnDraw.StartJob(PVTCnJob, dname)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTOffsetX = mx
                    PVTOffsetY = my
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try

            Case 1000 'ファイルに出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conPrnFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob, dname)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try


            Case 2000 'tiffファイルで出力 
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conTiffFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob, dname)
                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try

            Case 3000 'イメージファイルで出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conImageFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob, dname)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try

            Case 4000 'pdfファイルで出力
                Try
                    'ジョブ開始
                    PVTCnJob = New CnFileOutJob(ConFileType.conPdfFile, oname)
                    PVTCnDraw.StartJob(PVTCnJob, dname)

                    'フォーム オープン
                    Try
                        PVTCnForm = PVTCnDraw.OpenForm(fname)
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                        Exit Select
                    End Try

                    '描画オフセット設定
                    PVTCnForm.OffsetX = mx
                    PVTCnForm.OffsetY = my
                    PVTOffsetX = mx
                    PVTOffsetY = my

                    '各種設定初期
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill
                    PVTTransparent = True
                    PVTFrame = True

                    status = 0

                Catch ex As ExceptionInfo.CnException
                    status = -11
                End Try

            Case Else 'その他エラー
                status = -1
        End Select
        ' A form that does not open ends the job started for it.
        If status = -3 Then Call Wrap_CoAbort(wrk)

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
            PVTCoInitFlag = True

        ElseIf status = -1 Then
            '出力先にWindowは指定できません
            errMessage = "出力先パラメータエラー"
        ElseIf status = -2 Then
            errMessage = "フォームファイル名レングスエラー "
        ElseIf status = -3 Then
            'CB_FORM_OPEN_ERROR
            errMessage = "フォームファイル名オープンエラー "
        ElseIf status = -4 Then
            errMessage = "プリンタデバイスコンテキスト取得エラー "
        ElseIf status = -5 Then
            errMessage = "ウインドウ作成エラー "
        ElseIf status = -6 Then
            errMessage = "ウインドウ作成エラー "
        ElseIf status = -7 Then
            errMessage = "プリンタドライバ設定エラー "
        ElseIf status = -8 Then
            errMessage = "パラメータエラー "
        ElseIf status = -9 Then
            errMessage = "メモリ確保エラー "
        ElseIf status = -10 Then
            errMessage = "フォームバージョンエラー "
        ElseIf status = -11 Then
            errMessage = "印刷ジョブ開始エラー "
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoINITNAME = 8
            Err.Number = 1001
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function


    '-------------------------------------------------------
    '機能:Longパラメータの設定
    '-------------------------------------------------------
    Public Function Wrap_CoSetLong(ByVal kubun As Integer, ByVal param As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Sets one numeric option chosen by kubun. Kinds 3 and 4 switch transparency and frame,
        ' and 8 and 9 set the form's X or Y offset. Kinds 1, 2, 5, 7, 10, 11 and 12 are accepted
        ' without any change, and any other kind gives -2. Negative statuses raise error 1009.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoSetLong = 0

        ' The three nested checks are the class's usual preconditions: engine, then job, then open
        ' form. The first one that is missing gives -1, raised with the not-initialized message.
        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Select Case kubun
                        Case 2 '文字ゴシックの設定
                            status = 0
                        Case 1 '文字サイズの設定
                            status = 0
                        ' By the code, param 0 sets PVTTransparent to False and 1 sets it to True;
                        ' for example, kubun 3 with param 0 makes later lines and shapes draw with
                        ' Transparent False. A value such as 2 gives -3, the data-error message.
                        Case 3 '透過OFF/ONの設定
                            Select Case param
                                Case 0 '透過ONの設定
                                    PVTTransparent = False
                                    status = 0
                                Case 1 '透過OFFの設定
                                    PVTTransparent = True
                                    status = 0
                                Case Else 'その他エラー
                                    status = -3
                            End Select
                        ' Frame works the same way: param 0 turns PVTFrame off and 1 turns it on
                        ' for later boxes, circles and arc shapes, and any other value gives -3.
                        Case 4
                            Select Case param
                                Case 0
                                    PVTFrame = False
                                    status = 0
                                Case 1
                                    PVTFrame = True
                                    status = 0
                                Case Else
                                    status = -3
                            End Select
                        Case 5
                            'システムフォント先行ロード
                            status = 0
                        Case 7
                            '拡張パターンのフラッシュキャッシュ開放
                            status = 0
                        ' The new X offset goes both to the form and to PVTOffsetX, so a later
                        ' Wrap_CoChangeForm keeps it. This branch catches any Exception, while the
                        ' Y branch below catches only CnException.
                        Case 8
                            Try
                                PVTCnForm.OffsetX = param
                                PVTOffsetX = param
                                status = 0
                            Catch ex As Exception
                                status = -3
                            End Try
                        Case 9
                            Try
                                PVTCnForm.OffsetY = param
                                PVTOffsetY = param
                                status = 0
                            Catch ex As ExceptionInfo.CnException
                                status = -3
                            End Try
                        Case 10
                            'カーソルムーブ
                            status = 0
                        Case 11
                            '背景色と描画色の設定
                            status = 0
                        Case 12
                            '描画を行ったオブジェクトＩＤを取得する
                            status = 0
                        ' An unknown kind, such as 6, gives -2 and is raised as error 1009 with
                        ' the index-error message.
                        Case Else
                            status = -2
                    End Select

                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了

        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "インデックスエラー "
        ElseIf status = -3 Then
            '該当するデータが無い
            errMessage = "データエラー"
        ElseIf status = -4 Then
            '描画情報設定エラー
            errMessage = "設定エラー"

        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetLong = 8
            Err.Number = 1009
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:フィールドデータの設定
    '-------------------------------------------------------
    Public Function Wrap_CoPrintDataField(ByVal datafield As String, ByVal tx As String, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Writes tx into the data field named datafield on the open form. A CnException from the
        ' name lookup gives -3, raised with the name in angle brackets, for example <AMOUNT>
        ' followed by the undefined-name text. A CnException while assigning Text gives -4, the
        ' overflow message. Both raise error 1033.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintDataField = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim data As Hos.CnDraw.Object.CnDataField

                    Try
                        ' Option Strict Off lets the looked-up object be stored in a CnDataField
                        ' variable without an explicit cast, so the conversion is checked only at
                        ' run time.
                        data = PVTCnForm.CnObjects.Items(datafield)

                        Try
                            ' The assignment has its own Try, so a failure on Text is reported as
                            ' -4 and kept apart from an unknown name.
                            data.Text = tx
                            status = 0
                        Catch ex As ExceptionInfo.CnException
                            status = -4
                        End Try
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了

        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            'フィールド名称が存在しない
            errMessage = "<" & datafield & ">フィールド名称未定義"
        ElseIf status = -4 Then
            'フィールドオーバーフローエラー
            errMessage = "フィールドオーバーフロー"
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintDataField = 8
            Err.Number = 1033
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage

            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:テキストフィールドの設定
    '-------------------------------------------------------
    Public Function Wrap_CoPrintTextField(ByVal textfield As String, ByVal tx As String, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Same flow as Wrap_CoPrintDataField, but the object is typed as CnTextField. It shares
        ' error number 1033 and the meanings of -3 and -4, so a caller cannot tell the two methods
        ' apart by the error number.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintTextField = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim data As Hos.CnDraw.Object.CnTextField

                    Try
                        data = PVTCnForm.CnObjects.Items(textfield)

                        Try
                            data.Text = tx
                            status = 0
                        Catch ex As ExceptionInfo.CnException
                            status = -4
                        End Try
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了

        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            'フィールド名称が存在しない
            errMessage = "<" & textfield & ">フィールド名称未定義"
        ElseIf status = -4 Then
            'フィールドオーバーフローエラー
            errMessage = "フィールドオーバーフロー"
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintTextField = 8
            Err.Number = 1033
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage

            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:一覧フィールドの確保
    '-------------------------------------------------------
    Public Function Wrap_CoAllocListBuffer(ByVal fieldname As String, ByRef wrk As Integer) As Integer
        Dim status As Short
        ' Selects the named list field for the cell calls that follow. When the lookup fails, the
        ' field is reset to Nothing, so a failed call also drops any earlier selection. Errors
        ' raise 1037, with the field name in the undefined-name message.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoAllocListBuffer = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                    Try
                        PVTCnListField = PVTCnForm.CnObjects.Items(fieldname)
                        status = 0

                    Catch ex As ExceptionInfo.CnException
                        PVTCnListField = Nothing
                        status = -3

                    End Try

                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            'フィールド名称が存在しない
            errMessage = "<" & fieldname & ">フィールド名称未定義"
        ElseIf status = -4 Then
            'メモリ確保エラー
            errMessage = "メモリ確保エラー"

        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoAllocListBuffer = 8
            Err.Number = 1037
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:一覧のデータを設定
    '-------------------------------------------------------
    Public Function Wrap_CoSetListData(ByVal ix As Short, ByVal iy As Short, ByVal ilen As Short, ByVal txt As String, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Writes txt into one cell of the list chosen by Wrap_CoAllocListBuffer, using 1-based
        ' column ix and row iy. A missing engine, job or form gives -1, no selected list gives -2,
        ' and a bad position gives -3. Errors raise 1038.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoSetListData = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ' The list selection is checked after the session checks, so -2 means a
                    ' session exists but no list field is selected.
                    If PVTCnListField Is Nothing Then
                        status = -2
                    Else
                        ' A column or row outside 1 to its count is rejected with -3 before
                        ' ListCell is called, and raises error 1038 with 列 行 番号が範囲外.
                        If ix < 1 Or ix > PVTCnListField.Columns.GetLength(0) Or iy < 1 Or iy > PVTCnListField.Rows.GetLength(0) Then
                            status = -3
                        Else
                            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                            'CoREport処理部
                            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                            Dim cell As Hos.CnDraw.Object.CnText
                            Try
                                ' The 1-based indexes are shifted to the 0-based ListCell
                                ' arguments. For example, ix 3 and iy 10 on a list of 3 columns
                                ' and 10 rows address cell (2, 9), the last one.
                                cell = PVTCnListField.ListCell(CShort(ix - 1), CShort(iy - 1))
                                cell.Text = txt
                                status = 0
                            Catch ex As ExceptionInfo.CnException
                                status = -3
                            End Try
                        End If
                    End If

                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then

            'COALLOCLIDTBUFFERが未実行
            errMessage = "COALLOCLIDTBUFFERが未実行"
        ElseIf status = -3 Then
            errMessage = "列 行 番号が範囲外"

        End If

        ' A successful call runs no statement in this branch, so it ends at End Function with the
        ' result 0 and without the ExitFunc call that the other methods make.
        If status >= 0 Then
        Else
            Wrap_CoSetListData = 8
            Err.Number = 1038
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If


    End Function

    '-------------------------------------------------------
    '機能:一覧の出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintListBuffer(ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Ends list entry by clearing the selected list field; it draws and prints nothing itself.
        ' With no list selected it gives -2 and raises error 1039.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintListBuffer = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    If PVTCnListField Is Nothing Then
                        status = -2
                    Else
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        'CoREport処理部
                        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        PVTCnListField = Nothing

                        status = 0

                    End If
                End If
            End If
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            errMessage = "CoAllocListBuffer関数が実行されていない"

        ElseIf status = -4 Then
            errMessage = " ？？？？？"
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintListBuffer = 8
            Err.Number = 1039
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:フォームのクリア
    '-------------------------------------------------------
    Public Function Wrap_CoPrintForm(ByVal fname As String, ByRef wrk As Integer) As Integer
        Dim status As Short
        ' Clears every field of the open form so the next page can be filled. A missing form gives
        ' -2 instead of -1, and that status is reported with the form-open message under error
        ' 1004.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintForm = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -2
                Else

                    ' Line style, width and pattern return to their defaults here, while
                    ' transparency, frame and the font template keep their current values.
                    PVTLineStyle = ConLineStyle.conLineSolid
                    PVTLineWidth = 1
                    PVTPattern = ConFillPattern.conPatternNoFill

                    Try
                        PVTCnForm.ClearAllFields()
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -2
                    End Try
                End If
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了

        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            errMessage = "フォームファイル名オープンエラー "

        ElseIf status = -4 Then
            'CotermまたはCoabortによる中断
            errMessage = "CotermまたはCoabortによる中断"

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintForm = 8
            Err.Number = 1004
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:フォームの切り替え
    '-------------------------------------------------------
    Public Function Wrap_CoChangeForm(ByVal fname As String, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Replaces the open form with the form named fname within the same job. Only the engine
        ' and the job are required, so this also works when no form is open, for example after an
        ' earlier change failed.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoChangeForm = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'CoREport処理部
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Try
                    ' The current form is closed and the field cleared before the new one is
                    ' opened. If OpenForm then fails, PVTCnForm stays Nothing, and the form-based
                    ' calls return -1 until a change succeeds.
                    If PVTCnForm IsNot Nothing Then
                        PVTCnDraw.CloseForm(PVTCnForm)
                        PVTCnForm = Nothing
                    End If

                    PVTCnForm = PVTCnDraw.OpenForm(fname)

                    ' The saved offsets are reapplied so that the new form is placed like the old
                    ' one; for example, offsets of 200 and 150 set at init still apply after the
                    ' switch.
                    PVTCnForm.OffsetX = PVTOffsetX
                    PVTCnForm.OffsetY = PVTOffsetY
                    status = 0
                Catch ex As ExceptionInfo.CnException
                    ' A CnException from closing, opening or offsetting gives -5, raised as error
                    ' 1005 with the field-information message.
                    status = -5
                End Try
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了

        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'フォームファイル名が長さ違い
            errMessage = "フォームファイル名レングスエラー "
        ElseIf status = -5 Then
            'フィールド情報読み込みエラー
            errMessage = "フィールド情報読み込みエラー"
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoChangeForm = 8
            Err.Number = 1005
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:ページ
    '-------------------------------------------------------
    Public Function Wrap_CoOverlappedPrintOut(ByVal PageBreak As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Outputs the current page through the form's OverlappedPrintOut. It passes True when
        ' PageBreak is nonzero, so 1 or -1 give True and 0 gives False.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoOverlappedPrintOut = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Try
                        PVTCnForm.OverlappedPrintOut(PageBreak <> 0)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        ' -7 has no entry in the message table below, so this failure raises error
                        ' 1005, the number Wrap_CoChangeForm also uses, with an empty description.
                        status = -7
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = -8 Then
            'デバイスコンテキストが有効でない
            errMessage = "デバイスコンテキストが有効でない"
        ElseIf status = -13 Then
            'ページ開始処理エラー
            errMessage = "ページ開始処理エラー"
        ElseIf status = -14 Then
            'ページ終了処理エラー
            errMessage = "ページ終了処理エラー"
        ElseIf status = -19 Then
            '印刷制御エラー
            errMessage = "プリンタ制御エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoOverlappedPrintOut = 8
            Err.Number = 1005
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:プログラムの終了処理(印刷中の中断処理だけ使う)
    '-------------------------------------------------------
    Public Function Wrap_CoAbort(ByRef wrk As Integer) As Integer

        ' Abandons the current job: it closes any open form, calls AbortJob and clears the job. It
        ' never uses Err.Raise. With no job, -1 skips the normal exit and falls to L0, and a
        ' runtime error jumps there through On Error; both cases return 8. Wrap_CoINIT and
        ' Wrap_ExceptionTerm can therefore call it while they are already handling a failure.
        On Error GoTo L0

        Dim status As Short

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoAbort = 0

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'CoREport処理部
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                ' The form is closed before the job is aborted, the same close-then-end order that
                ' Wrap_CoTerm uses.
                If PVTCnForm IsNot Nothing Then
                    PVTCnDraw.CloseForm(PVTCnForm)
                    PVTCnForm = Nothing
                End If
                ' AbortJob is called even when no form was open, as after a failed OpenForm in the
                ' init methods.
                PVTCnDraw.AbortJob()
                PVTCnJob = Nothing

                status = 0
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        ' Clearing the init flag here means a later Wrap_ExceptionTerm does nothing for this
        ' session.
        If status = 0 Then
            '正常終了
            PVTCoInitFlag = False
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -5 Then
            '印刷エラー
            errMessage = "印刷エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '異常処理(VISUALBASIC対応)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

L0:
        ' Reached by a runtime error or by a negative status. The result 8 is returned with no
        ' raise and no ExitFunc.
        Wrap_CoAbort = 8

    End Function

    '-------------------------------------------------------
    '機能:プログラムの終了処理
    '-------------------------------------------------------
    Public Function Wrap_CoTerm(ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Ends the job normally. It closes the open form if there is one, calls EndJob, then
        ' clears the job so that a new init or the printer setters can run.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoTerm = 0

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'CoREport処理部
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                Try
                    If PVTCnForm IsNot Nothing Then
                        PVTCnDraw.CloseForm(PVTCnForm)
                        PVTCnForm = Nothing
                    End If
                    PVTCnDraw.EndJob()
                    PVTCnJob = Nothing
                    status = 0
                Catch ex As ExceptionInfo.CnException
                    ' A CnException here gives -5, which the table below turns into success
                    ' without clearing PVTCoInitFlag. If CloseForm or EndJob threw, the form or
                    ' job field also keeps its object.
                    status = -5
                End Try

            End If
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            PVTCoInitFlag = False
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -5 Then
            'コードエディタでSTOPを押された場合、こうなる
            status = 0

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            '正常終了
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            ' Only -1, meaning no engine or no job, reaches this raise of error 1007.
            Wrap_CoTerm = 8
            Err.Number = 1007
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function


    '-------------------------------------------------------
    '機能:線分の設定
    '-------------------------------------------------------
    Public Function Wrap_CoSetLine(ByVal ltype As Integer, ByVal lwidth As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Stores the line style and width that later drawing calls use. ltype 0 to 4 choose solid,
        ' dot, dash-dot, dash and dash-dot-dot; any other value gives -2 and raises error 1011.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            ' The style setters check only the engine and the job, not the form, so they can run
            ' while no form is open.
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                status = 0

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'CoREport処理部
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Select Case ltype
                    Case 0 '実線
                        PVTLineStyle = ConLineStyle.conLineSolid
                    Case 2 '一点鎖線
                        PVTLineStyle = ConLineStyle.conLineDashDotLine
                    Case 1 '点線
                        PVTLineStyle = ConLineStyle.conLineDot
                    Case 3 '破線
                        PVTLineStyle = ConLineStyle.conLineDash
                    Case 4 '二点鎖線
                        PVTLineStyle = ConLineStyle.conLineDashDotDotLine
                    Case Else 'エラー
                        status = -2
                End Select
                ' The width is stored even when ltype was rejected. A call with ltype 9 and lwidth
                ' 5 raises -2 but leaves PVTLineWidth at 5 with the style unchanged.
                PVTLineWidth = lwidth
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoSetLine = 0

        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            errMessage = "線形状指定エラー"
        ElseIf status = -3 Then
            errMessage = "設定エラー"

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            Wrap_CoSetLine = 0
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetLine = 8
            Err.Number = 1011
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:パターンの設定
    '-------------------------------------------------------
    Public Function Wrap_CoSetPattern(ByVal fpattern As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Stores the fill pattern for later boxes, circles and arc shapes. fpattern 0 to 13 each
        ' select one ConFillPattern, and any other value gives -3 and error 1014. Like
        ' Wrap_CoSetLine, it needs only the engine and a job.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                status = 0

                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'CoREport処理部
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Select Case fpattern

                    Case 0 '空欄
                        PVTPattern = ConFillPattern.conPatternWhite
                    Case 1 '黒
                        ' By the code, 0 selects conPatternWhite and 1 selects conPatternNoFill,
                        ' the value the init methods and Wrap_CoPrintForm use as the default.
                        PVTPattern = ConFillPattern.conPatternNoFill
                    Case 2 '右上がり  005
                        PVTPattern = ConFillPattern.conPatternUpperRight
                    Case 3 '右下がり  007
                        PVTPattern = ConFillPattern.conPatternLowerRight
                    Case 4 '縦線  017
                        PVTPattern = ConFillPattern.conPatternVertical
                    Case 5 '横線  043
                        PVTPattern = ConFillPattern.conPatternHorizontal
                    Case 6 'クロス線  061
                        PVTPattern = ConFillPattern.conPatternCross
                    Case 7 '向き合いシャクレ 003
                        PVTPattern = ConFillPattern.conPatternShakure
                    Case 8 '背中合わせシャクレ 006
                        PVTPattern = ConFillPattern.conPatternShakureBack
                    Case 9 '目玉  021
                        PVTPattern = ConFillPattern.conPatternMedama
                    Case 10 '円塗りつぶし  025
                        PVTPattern = ConFillPattern.conPatternWRound
                    Case 11 '薄い網  014
                        PVTPattern = ConFillPattern.conPatternSparseDot '薄い網
                    Case 12 '濃い網  017
                        PVTPattern = ConFillPattern.conPatternDenseDot '濃い網
                    Case 13 '囲い込み
                        PVTPattern = ConFillPattern.conPatternCover
                    Case Else 'エラー
                        status = -3
                End Select
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoSetPattern = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            errMessage = "設定エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            Wrap_CoSetPattern = 0
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetPattern = 8
            Err.Number = 1014
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:フォントの設定
    '-------------------------------------------------------
    Public Function Wrap_CoSetFont(ByVal fw As Integer, ByVal fh As Integer, ByVal mincho As Integer, ByVal italic As Integer, ByVal bold As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Updates the shared text template. It sets the full-width width to fw, derives the
        ' half-width width from fw, sets both heights to fh and picks a face from mincho; italic
        ' and bold are each turned on only by the value 1. It needs the engine and a job, a
        ' CnException gives -3, and errors raise 1015.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'CoREport処理部
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Try
                    ''''''''''''''''''''''''''''''''
                    '先にフォントの設定をする
                    PVTCnText.ZenFontWidth = fw
                    ' The half-width width follows the template's character ratio: for fw 300 it
                    ' is 200 under conRatio2_3 and 150 under any other ratio.
                    If PVTCnText.CharacterRatio = ConCharacterRatio.conRatio2_3 Then
                        PVTCnText.HanFontWidth = fw * 2 / 3
                    Else
                        PVTCnText.HanFontWidth = fw * 0.5
                    End If
                    PVTCnText.ZenFontHeight = fh
                    PVTCnText.HanFontHeight = fh
                    '全角と半角の設定
                    ''''''''''''''''''''''''''''''''
                    status = 0
                    Select Case mincho
                        ' mincho 1, 2 and 4 choose one face for both half-width and full-width
                        ' text. Other values leave the face names unchanged and give -2.
                        Case 1 '明朝
                            PVTCnText.HanFontName = "ＭＳ 明朝"
                            PVTCnText.ZenFontName = "ＭＳ 明朝"
                        Case 2 'ゴシック
                            PVTCnText.HanFontName = "ＭＳ ゴシック"
                            PVTCnText.ZenFontName = "ＭＳ ゴシック"
                        Case 4 'ゴシック
                            PVTCnText.HanFontName = "ＭＳ Ｐゴシック"
                            PVTCnText.ZenFontName = "ＭＳ Ｐゴシック"
                        ' With an unknown mincho, -2 is set, but the widths and heights already
                        ' set above and the italic and bold settings below still take effect
                        ' before the error is raised.
                        Case Else
                            status = -2
                    End Select
                    ' Any italic or bold value other than 1, for example 2, turns that style off.
                    If italic = 1 Then
                        PVTCnText.Italic = True
                    Else
                        PVTCnText.Italic = False
                    End If
                    If bold = 1 Then
                        PVTCnText.Bold = True
                    Else
                        PVTCnText.Bold = False
                    End If

                Catch ex As ExceptionInfo.CnException
                    status = -3
                End Try
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoSetFont = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        ElseIf status = -3 Then
            errMessage = "設定エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            Wrap_CoSetFont = 0
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetFont = 8
            Err.Number = 1015
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function

    '-------------------------------------------------------
    '機能:フォントの作成
    '-------------------------------------------------------
    Public Function Wrap_CoCreateFont(ByVal fw As Integer, ByVal fh As Integer, ByVal fangle As Integer, ByVal bold As Integer, ByVal italic As Integer, ByVal charset As Integer, ByVal pitch As Integer, ByVal family As Integer, ByVal fname As String, ByRef wrk As Integer) As Integer
        Dim status As Short
        Dim errMessage As String
        Dim angle As Integer

        ' Like Wrap_CoSetFont, but it takes the face name directly and also sets the text angle,
        ' rounded to a quarter turn. Widths, heights, italic and bold follow the same rules as in
        ' Wrap_CoSetFont. Negative statuses raise error 1016.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        angle = fangle
        ' Two additions of 360 make every angle from -720 upward non-negative: -30 becomes 330 and
        ' -400 becomes 320. -800 stays at -80 and so falls to conAngle0, and angles of 360 or more
        ' are not reduced.
        If angle < 0 Then angle = angle + 360
        If angle < 0 Then angle = angle + 360


        Wrap_CoCreateFont = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                'CoREport処理部
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                Try
                    ''''''''''''''''''''''''''''''''
                    '先にフォントの設定をする
                    PVTCnText.ZenFontWidth = fw
                    If PVTCnText.CharacterRatio = ConCharacterRatio.conRatio2_3 Then
                        PVTCnText.HanFontWidth = fw * 2 / 3
                    Else
                        PVTCnText.HanFontWidth = fw * 0.5
                    End If
                    PVTCnText.ZenFontHeight = fh
                    PVTCnText.HanFontHeight = fh

                    ' Each quarter turn covers a 90-degree band centred on its angle. 45 to 134
                    ' gives 90, 135 to 224 gives 180, 225 to 314 gives 270, and everything else,
                    ' including 330 or 400, gives 0.
                    If angle >= 45 And angle < 135 Then
                        PVTCnText.Angle = ConAngle.conAngle90
                    ElseIf angle >= 135 And angle < 225 Then
                        PVTCnText.Angle = ConAngle.conAngle180
                    ElseIf angle >= 225 And angle < 315 Then
                        PVTCnText.Angle = ConAngle.conAngle270
                    Else
                        PVTCnText.Angle = ConAngle.conAngle0
                    End If

                    If italic = 1 Then
                        PVTCnText.Italic = True
                    Else
                        PVTCnText.Italic = False
                    End If
                    If bold = 1 Then
                        PVTCnText.Bold = True
                    Else
                        PVTCnText.Bold = False
                    End If
                    ' fname is used for both faces, so full-width and half-width text share one
                    ' face after this call.
                    PVTCnText.ZenFontName = fname
                    PVTCnText.HanFontName = fname
                    status = 0
                Catch ex As ExceptionInfo.CnException
                    status = -3
                End Try
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        errMessage = ""

        If status = 0 Then
            '正常終了
            Wrap_CoCreateFont = 0

        ElseIf status = -1 Then
            '初期化されていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        ElseIf status = -3 Then
            errMessage = "設定エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoCreateFont = 8
            Err.Number = 1016
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:フィールド情報の取得
    '-------------------------------------------------------
    Public Function Wrap_CoGetFieldInfo(ByVal findex As Integer, ByVal fieldname As String, ByRef info() As Integer, ByRef wrk As Integer) As Integer
        Dim status As Short
        ' Returns a named object's bounds in info. Indexes 0 and 1 hold the start X and Y, and
        ' indexes 2 and 3 hold the end X and Y, computed as start plus width or height. A lookup
        ' failure gives -3 and raises error 1017.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoGetFieldInfo = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    Dim cnObj As Hos.CnDraw.CnObject

                    Try
                        cnObj = PVTCnForm.CnObjects.Items(fieldname)
                        ' For StartX 1000 and Width 500, info(2) becomes 1500. info needs at least
                        ' four elements; an index error on a shorter array is not a CnException
                        ' and is not caught here.
                        info(0) = cnObj.StartX  'Start X
                        info(1) = cnObj.StartY   'Start Y
                        info(2) = cnObj.StartX + cnObj.Width  'End X
                        info(3) = cnObj.StartY + cnObj.Height 'End Y
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoGetFieldInfo = 0

        ElseIf status = -1 Then
            '初期化されていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'フィールド区分エラー
            errMessage = "フィールド区分エラー"
        ElseIf status = -3 Then
            'フィールド名エラー
            errMessage = "フィールド名エラー"
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoGetFieldInfo = 8
            Err.Number = 1017
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:フィールド情報の取得/2
    '-------------------------------------------------------
    Public Function Wrap_CoGetFieldPtr(ByVal findex As Integer, ByVal fieldname As String, ByRef sx As Integer, ByRef sy As Integer, ByRef ex As Integer, ByRef ey As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Gives the same bounds as Wrap_CoGetFieldInfo, written to four ByRef arguments. The catch
        ' variable is named cnEx because ex is already the end-X parameter. Errors raise 1018.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoGetFieldPtr = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    Dim cnObj As Hos.CnDraw.CnObject

                    Try
                        cnObj = PVTCnForm.CnObjects.Items(fieldname)
                        sx = cnObj.StartX
                        sy = cnObj.StartY
                        ex = cnObj.StartX + cnObj.Width
                        ey = cnObj.StartY + cnObj.Height
                        status = 0
                    Catch cnEx As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoGetFieldPtr = 0

        ElseIf status = -1 Then
            '初期化されていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'フィールド区分エラー
            errMessage = "フィールド区分エラー"
        ElseIf status = -3 Then
            'フィールド名エラー
            errMessage = "フィールド名エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoGetFieldPtr = 8
            Err.Number = 1018
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:文字列の出力(CStr取り除き対応)
    '-------------------------------------------------------
    Public Function Wrap_CoPrintText(ByVal sx As Integer, ByVal sy As Integer, ByVal Length As Integer, ByVal land As Integer, ByVal place As Integer, ByVal text As String, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Draws text at (sx, sy) in a box Length wide, using a new CnText that copies the
        ' template's font names, widths, heights, bold and italic. A CnException while building or
        ' drawing the object gives -2 and raises error 1019.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintText = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Try
                        Dim cnText As Hos.CnDraw.Object.CnText
                        cnText = New Hos.CnDraw.Object.CnText
                        cnText.StartX = sx
                        cnText.StartY = sy

                        ' The box height is the larger of the two template heights; with
                        ' full-width 400 and half-width 300, the box is 400 high. Both heights are
                        ' equal after either font setter runs.
                        If PVTCnText.ZenFontHeight > PVTCnText.HanFontHeight Then
                            cnText.Height = PVTCnText.ZenFontHeight
                        Else
                            cnText.Height = PVTCnText.HanFontHeight
                        End If
                        cnText.Frame = False

                        cnText.Width = Length
                        ' Direction values outside 1 to 4, such as 0, match no case and leave
                        ' Direction as the new object sets it.
                        Select Case land
                            Case 1 '向き
                                cnText.Direction = ConDirection.conHorizontal
                            Case 2
                                cnText.Direction = ConDirection.conInverted
                            Case 3
                                cnText.Direction = ConDirection.conPortrait
                            Case 4
                                cnText.Direction = ConDirection.conReversePortrait
                        End Select
                        ' All four place values select bottom-based alignments (left, centre,
                        ' right and full). Other values leave the object's own alignment.
                        Select Case place
                            Case 1 '位置横方向
                                cnText.Alignment = ConAlignment.conAlignLeftBottom
                            Case 2
                                cnText.Alignment = ConAlignment.conAlignCenterBottom
                            Case 3
                                cnText.Alignment = ConAlignment.conAlignRightBottom
                            Case 4
                                cnText.Alignment = ConAlignment.conAlignFullBottom
                        End Select
                        cnText.Text = text

                        cnText.Bold = PVTCnText.Bold
                        cnText.HanFontHeight = PVTCnText.HanFontHeight
                        cnText.HanFontName = PVTCnText.HanFontName
                        cnText.HanFontWidth = PVTCnText.HanFontWidth
                        cnText.Italic = PVTCnText.Italic
                        cnText.ZenFontHeight = PVTCnText.ZenFontHeight
                        cnText.ZenFontName = PVTCnText.ZenFontName
                        cnText.ZenFontWidth = PVTCnText.ZenFontWidth

                        PVTCnForm.Draw(cnText)
                        status = 0

                    Catch ex As ExceptionInfo.CnException
                        status = -2
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintText = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintText = 8
            Err.Number = 1019
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function

    '-------------------------------------------------------
    '機能:文字列の出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintTextBox(ByVal sx As Integer, ByVal sy As Integer, ByVal Length As Integer, ByVal Height As Integer, ByVal land As Integer, ByVal place As Integer, ByVal placeV As Integer, ByVal text As String, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Draws text in a box of the given Length and Height, with AutoLineFeed and ShrinkToFit
        ' turned on. Direction, horizontal alignment, the font copying and error 1019 work as in
        ' Wrap_CoPrintText.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintTextBox = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Try
                        Dim cnText As Hos.CnDraw.Object.CnText
                        cnText = New Hos.CnDraw.Object.CnText
                        cnText.StartX = sx
                        cnText.StartY = sy

                        '自動行送りを行うするにTrueにする
                        cnText.AutoLineFeed = True
                        '自動縮小するに
                        cnText.ShrinkToFit = True
                        cnText.Frame = False

                        cnText.Width = Length
                        ' Unlike Wrap_CoPrintText, the height comes from the caller instead of
                        ' from the template's font heights.
                        cnText.Height = Height


                        Select Case land
                            Case 1  '向き
                                cnText.Direction = ConDirection.conHorizontal
                            Case 2
                                cnText.Direction = ConDirection.conInverted
                            Case 3
                                cnText.Direction = ConDirection.conPortrait
                            Case 4
                                cnText.Direction = ConDirection.conReversePortrait
                        End Select
                        Select Case place
                            Case 1 '全体の位置横方向
                                cnText.Alignment = ConAlignment.conAlignLeftBottom
                            Case 2
                                cnText.Alignment = ConAlignment.conAlignCenterBottom
                            Case 3
                                cnText.Alignment = ConAlignment.conAlignRightBottom
                            Case 4
                                cnText.Alignment = ConAlignment.conAlignFullBottom
                        End Select
                        ' placeV 1, 2 and 3 give top, centre and bottom. Any other value, for
                        ' example 0, leaves the object's default vertical alignment.
                        Select Case placeV
                            Case 1 '文字の位置縦方向
                                cnText.VerticalAlignment = ConVerticalAlignment.conVertAlignTop
                            Case 3 '修正(下寄せ)
                                cnText.VerticalAlignment = ConVerticalAlignment.conVertAlignBottom
                            Case 2
                                cnText.VerticalAlignment = ConVerticalAlignment.conVertAlignCenter
                        End Select

                        cnText.Text = text

                        cnText.Bold = PVTCnText.Bold
                        cnText.HanFontHeight = PVTCnText.HanFontHeight
                        cnText.HanFontName = PVTCnText.HanFontName
                        cnText.HanFontWidth = PVTCnText.HanFontWidth
                        cnText.Italic = PVTCnText.Italic
                        cnText.ZenFontHeight = PVTCnText.ZenFontHeight
                        cnText.ZenFontName = PVTCnText.ZenFontName
                        cnText.ZenFontWidth = PVTCnText.ZenFontWidth

                        PVTCnForm.Draw(cnText)
                        status = 0

                    Catch ex As ExceptionInfo.CnException
                        status = -2
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintTextBox = 0

        ElseIf status = -1 Then
            '初期化が終わっていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintTextBox = 8
            Err.Number = 1019
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function

    '-------------------------------------------------------
    '機能:線分の出力(座標間)
    '-------------------------------------------------------
    Public Function Wrap_CoPrintLine(ByVal fx As Integer, ByVal fy As Integer, ByVal tx As Integer, ByVal ty As Integer, ByRef wrk As Integer) As Integer
        Dim status As Short

        ' Draws a straight line from (fx, fy) to (tx, ty). A CnException gives -3 and raises error
        ' 1020.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintLine = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim l As Hos.CnDraw.Object.CnLine
                    Try
                        ' Style, width and transparency are read from the fields at draw time, so
                        ' the line uses whatever Wrap_CoSetLine and Wrap_CoSetLong last stored;
                        ' pattern and frame are not set on lines.
                        l = New Hos.CnDraw.Object.CnLine(fx, fy, tx, ty)
                        l.LineStyle = PVTLineStyle
                        l.LineWidth = PVTLineWidth
                        l.Transparent = PVTTransparent
                        PVTCnForm.Draw(l)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintLine = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            '描画エラー
            errMessage = "描画エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintLine = 8
            Err.Number = 1020
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:四角の出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintBox(ByVal fx As Integer, ByVal fy As Integer, ByVal tx As Integer, ByVal ty As Integer, ByVal round As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Draws a box between two corner points using the current pattern, style, width,
        ' transparency and frame; round is passed unchanged to the constructor. A failure gives -3
        ' and raises error 1021.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintBox = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim bx As Hos.CnDraw.Object.CnBox
                    Try
                        ' The corner pair becomes an origin plus a size: (100, 200) to (600, 500)
                        ' gives width 500 and height 300. If the second corner lies left of or
                        ' above the first, the size is negative.
                        bx = New Hos.CnDraw.Object.CnBox(fx, fy, tx - fx, ty - fy, round)
                        bx.FillPattern = PVTPattern
                        bx.LineStyle = PVTLineStyle
                        bx.LineWidth = PVTLineWidth
                        bx.Transparent = PVTTransparent
                        bx.Frame = PVTFrame
                        PVTCnForm.Draw(bx)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintBox = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            '描画エラー
            errMessage = "描画エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintBox = 8
            Err.Number = 1021
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:円の出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintCircle(ByVal fx As Integer, ByVal fy As Integer, ByVal tx As Integer, ByVal ty As Integer, ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Draws the ellipse fitted to the rectangle from (fx, fy) to (tx, ty) with the current
        ' shape settings. A failure gives -3 and raises error 1022, a number the printer methods
        ' also use.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintCircle = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim ci As Hos.CnDraw.Object.CnCircle
                    Try
                        ' The centre is the midpoint and each radius is half the absolute span:
                        ' (100, 100) to (500, 300) gives centre (300, 200) and radii 200 and 100.
                        ' Because of Math.Abs, the corners may come in either order.
                        ci = New Hos.CnDraw.Object.CnCircle((fx + tx) / 2, (fy + ty) / 2, Math.Abs(tx - fx) / 2, Math.Abs(ty - fy) / 2)
                        ci.FillPattern = PVTPattern
                        ci.LineStyle = PVTLineStyle
                        ci.LineWidth = PVTLineWidth
                        ci.Transparent = PVTTransparent
                        ci.Frame = PVTFrame
                        PVTCnForm.Draw(ci)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintCircle = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            '描画エラー
            errMessage = "描画エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintCircle = 8
            Err.Number = 1022
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:円弧の出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintArc(ByVal fx As Integer, ByVal fy As Integer, ByVal tx As Integer, ByVal ty As Integer, _
                            ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, _
                            ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Draws a conArc of the ellipse bounded by (fx, fy) and (tx, ty). It runs from the
        ' direction of (sx, sy) to the direction of (ex, ey) as seen from the centre, with both
        ' angles in hundredths of a degree from 0 to 35999. Wrap_CoPrintChord and Wrap_CoPrintPie
        ' repeat this geometry, and a failure here gives -3 and error 1023.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintArc = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim al As Hos.CnDraw.Object.CnArc
                    Try
                        al = New Hos.CnDraw.Object.CnArc(Hos.CnDraw.Constants.ConArcType.conArc)
                        ' The centre is stored as a Long, which rounds a .5 midpoint to even. For
                        ' example, fx 0 and tx 101 give 50.5, stored as 50.
                        Dim cx As Long = (fx + tx) / 2
                        Dim cy As Long = (fy + ty) / 2

                        Dim sa As Long
                        ' A start point directly above or below the centre gets 9000 or 27000, the
                        ' same values Atan2 would give. The only case that differs is a start
                        ' point equal to the centre, which gets 27000 instead of 0.
                        If sx - cx = 0 Then
                            If sy > cy Then
                                sa = 9000
                            Else
                                sa = 27000
                            End If
                        Else
                            ' The Atan2 result in radians is turned into hundredths of a degree.
                            ' With sx - cx = 100 and sy - cy = 100 the angle is 45 degrees, stored
                            ' as 4500; with sy - cy = -100 it is -4500, which the next line turns
                            ' into 31500.
                            sa = Math.Atan2(sy - cy, sx - cx) * 180 / Math.PI * 100
                            If sa < 0 Then sa = sa + 36000

                        End If

                        Dim ea As Long
                        ' The end angle follows the same rules as the start angle, including the
                        ' vertical special case and the wrap by 36000.
                        If ex - cx = 0 Then
                            If ey > cy Then
                                ea = 9000
                            Else
                                ea = 27000
                            End If

                        Else
                            ea = Math.Atan2(ey - cy, ex - cx) * 180 / Math.PI * 100
                            If ea < 0 Then ea = ea + 36000
                        End If

                        al.CenterX = cx
                        al.CenterY = cy
                        al.StartAngle = sa
                        al.EndAngle = ea

                        ' RadiusX is measured from tx and RadiusY from fy, so each radius is half
                        ' of its span, as in Wrap_CoPrintCircle; for example, fx 100 and tx 500
                        ' give RadiusX 200.
                        al.RadiusX = Math.Abs(tx - cx)
                        al.RadiusY = Math.Abs(cy - fy)

                        ' Arc shapes take the pattern, style, width, transparency and frame, the
                        ' same as boxes and circles.
                        al.FillPattern = PVTPattern
                        al.LineStyle = PVTLineStyle
                        al.LineWidth = PVTLineWidth
                        al.Transparent = PVTTransparent
                        al.Frame = PVTFrame
                        PVTCnForm.Draw(al)
                        status = 0
                    Catch cnEx As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintArc = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            '描画エラー
            errMessage = "描画エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function

        Else
            Wrap_CoPrintArc = 8
            Err.Number = 1023
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:Chordの出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintChord(ByVal fx As Integer, ByVal fy As Integer, ByVal tx As Integer, ByVal ty As Integer, _
                            ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, _
                            ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Uses the same centre, angle and radius calculation as Wrap_CoPrintArc, with the conChord
        ' arc type. A failure gives -3 and raises error 1024.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintChord = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim al As Hos.CnDraw.Object.CnArc
                    Try
                        al = New Hos.CnDraw.Object.CnArc(Hos.CnDraw.Constants.ConArcType.conChord)

                        Dim cx As Long = (fx + tx) / 2
                        Dim cy As Long = (fy + ty) / 2
                        Dim sa As Long
                        If sx - cx = 0 Then
                            If sy > cy Then
                                sa = 9000
                            Else
                                sa = 27000
                            End If
                        Else
                            sa = Math.Atan2(sy - cy, sx - cx) * 180 / Math.PI * 100
                            If sa < 0 Then sa = sa + 36000

                        End If

                        Dim ea As Long
                        If ex - cx = 0 Then
                            If ey > cy Then
                                ea = 9000
                            Else
                                ea = 27000
                            End If

                        Else
                            ea = Math.Atan2(ey - cy, ex - cx) * 180 / Math.PI * 100
                            If ea < 0 Then ea = ea + 36000
                        End If

                        al.CenterX = cx
                        al.CenterY = cy
                        al.StartAngle = sa
                        al.EndAngle = ea

                        al.RadiusX = Math.Abs(tx - cx)
                        al.RadiusY = Math.Abs(cy - fy)

                        al.FillPattern = PVTPattern
                        al.LineStyle = PVTLineStyle
                        al.LineWidth = PVTLineWidth
                        al.Transparent = PVTTransparent
                        al.Frame = PVTFrame
                        PVTCnForm.Draw(al)
                        status = 0
                    Catch cnEx As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintChord = 0

        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            '描画エラー
            errMessage = "描画エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function

        Else
            Wrap_CoPrintChord = 8
            Err.Number = 1024
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:扇型の出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintPie(ByVal fx As Integer, ByVal fy As Integer, ByVal tx As Integer, ByVal ty As Integer, _
                            ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, _
                            ByRef wrk As Integer) As Integer

        Dim status As Short
        ' Uses the same calculation again with the conPie arc type. A failure gives -3 and raises
        ' error 1025.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintPie = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim al As Hos.CnDraw.Object.CnArc
                    Try
                        al = New Hos.CnDraw.Object.CnArc(Hos.CnDraw.Constants.ConArcType.conPie) '扇型
                        Dim cx As Long = (fx + tx) / 2
                        Dim cy As Long = (fy + ty) / 2
                        Dim sa As Long
                        If sx - cx = 0 Then
                            If sy > cy Then
                                sa = 9000
                            Else
                                sa = 27000
                            End If
                        Else
                            sa = Math.Atan2(sy - cy, sx - cx) * 180 / Math.PI * 100
                            If sa < 0 Then sa = sa + 36000

                        End If

                        Dim ea As Long
                        If ex - cx = 0 Then
                            If ey > cy Then
                                ea = 9000
                            Else
                                ea = 27000
                            End If

                        Else
                            ea = Math.Atan2(ey - cy, ex - cx) * 180 / Math.PI * 100
                            If ea < 0 Then ea = ea + 36000
                        End If

                        al.CenterX = cx
                        al.CenterY = cy
                        al.StartAngle = sa
                        al.EndAngle = ea

                        al.RadiusX = Math.Abs(tx - cx)
                        al.RadiusY = Math.Abs(cy - fy)

                        al.FillPattern = PVTPattern
                        al.LineStyle = PVTLineStyle
                        al.LineWidth = PVTLineWidth
                        al.Transparent = PVTTransparent
                        al.Frame = PVTFrame
                        PVTCnForm.Draw(al)
                        status = 0
                    Catch cnEx As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintPie = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -3 Then
            '描画エラー
            errMessage = "描画エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function

        Else
            Wrap_CoPrintPie = 8
            Err.Number = 1025
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:イメージの出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintImage(ByVal imgDpi As Integer, ByVal sx As Integer, ByVal sy As Integer, ByVal fname As String, ByRef wrk As Integer) As Integer
        Dim status As Short
        ' Draws an image file at (sx, sy), sized from its pixel dimensions and the caller's imgDpi
        ' rather than from the resolution stored in the file. A CnException gives -3 and raises
        ' error 1027, while errors from loading the bitmap are not CnException and pass to the
        ' caller unchanged.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintImage = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim bmp As Bitmap
                    Dim cnImg As Hos.CnDraw.Object.CnImage
                    Dim ptStart As Point
                    Dim sizDest As Size

                    Try
                        bmp = New Bitmap(fname)

                        ptStart = New Point(sx, sy)
                        ' The drawn size is pixels divided by imgDpi times 2540, so a 1200 by 600
                        ' pixel file at imgDpi 300 gives 10160 by 5080. imgDpi 0 makes the
                        ' quotient infinite, and converting it to Size's integers throws.
                        sizDest = New Size(bmp.Width / imgDpi * 2540, bmp.Height / imgDpi * 2540)
                        ' The Bitmap is used only to read the size. It is disposed before CnImage
                        ' receives the same file name, which releases the file that a Bitmap
                        ' loaded from a file keeps open.
                        bmp.Dispose()
                        cnImg = New Hos.CnDraw.Object.CnImage(fname, ptStart, sizDest)

                        '描画するイメージの開始X座標を指定する
                        cnImg.StartX = sx
                        '描画するイメージの開始Y座標を指定する
                        cnImg.StartY = sy

                        '描画するかどうか
                        cnImg.Visible = True
                        PVTCnForm.Draw(cnImg)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintImage = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        ElseIf status = -3 Or status = -4 Or status = -5 Or status = -6 Or status = -7 Then
            errMessage = "描画エラー"
        ElseIf status = -8 Then
            '不正なファイル
            errMessage = "不正なファイル形式"
        ElseIf status = -10 Then
            'リソースエラー
            errMessage = "テンポラリファイル作成エラー"
        ElseIf status = -11 Then
            errMessage = "ＴＩＦＦファイル変換エラー"
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintImage = 8
            Err.Number = 1027
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:イメージフィールドの出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintImageField(ByVal datafield As String, ByVal fname As String, ByRef wrk As Integer) As Integer
        Dim status As Short
        ' Loads the image file fname into the image field named datafield on the open form. A
        ' failed name lookup gives -3 and a failed LoadDataFile gives -4, and both raise error
        ' 1035. Unlike the text field methods, the message here does not include the field name.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintImageField = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim data As Hos.CnDraw.Object.CnImageField
                    Try
                        data = PVTCnForm.CnObjects.Items(datafield)

                        Try
                            ' The load has its own Try, so a bad file is reported as -4 and kept
                            ' apart from an unknown field name, -3.
                            data.LoadDataFile(fname)
                            status = 0
                        Catch ex As ExceptionInfo.CnException
                            status = -4
                        End Try
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintImageField = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        ElseIf status = -3 Then
            'フィールド名称がない
            errMessage = "フィールド名称未定義"
        ElseIf status = -4 Then
            '描画エラー
            errMessage = "描画エラー"

        ElseIf status = -10 Then
            'リソースエラー
            errMessage = "テンポラリファイル作成エラー"
        ElseIf status = -11 Then
            errMessage = "ＴＩＦＦファイル変換エラー"
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintImageField = 8
            Err.Number = 1035
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:文字列の設定
    '-------------------------------------------------------
    Public Function Wrap_CoSetString(ByVal kubun As Integer, ByVal param As String, ByRef wrk As Integer) As Integer

        Dim status As Short

        ' Sets one string option chosen by kubun: 102 sets the engine's WorkPath, 1000 its
        ' FormPath and 1001 its DocumentPath. A CnException from one of these setters gives -3,
        ' any kind not listed gives -2, and negative statuses raise error 1010.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoSetString = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                ' An open form is required even though the paths belong to the engine. A FormPath
                ' set here can therefore only affect forms opened later through Wrap_CoChangeForm.
                If PVTCnForm Is Nothing Then
                    status = -1
                Else
                    Select Case kubun
                        ' Kinds 6 and 101 are accepted and return 0 without changing anything.
                        Case 6
                            '用紙名の設定
                            status = 0
                        Case 101
                            '次ページがあることを報告してくる
                            status = 0
                        Case 102
                            '環境ファイル(PCREPORT->CNDRAW)
                            Try
                                PVTCnDraw.WorkPath = param
                                status = 0
                            Catch ex As ExceptionInfo.CnException
                                status = -3
                            End Try
                        Case 1000
                            'フォームディレクトリ
                            Try
                                PVTCnDraw.FormPath = param
                                status = 0
                            Catch ex As ExceptionInfo.CnException
                                status = -3
                            End Try
                        Case 1001
                            'ドキュメントディレクトリ
                            Try
                                PVTCnDraw.DocumentPath = param
                                status = 0
                            Catch ex As ExceptionInfo.CnException
                                status = -3
                            End Try
                        Case Else
                            status = -2
                    End Select
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoSetString = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "インデックスエラー"
        ElseIf status = -3 Then
            '該当するデータが無い
            errMessage = "データエラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetString = 8
            Err.Number = 1010
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    '-------------------------------------------------------
    '機能:本クラスが発生させたエラーかどうか
    '-------------------------------------------------------
    Public Function Wrap_CoReport_CHKERR() As Boolean
        ' Reports whether the current Err object holds an error raised by this class: the number
        ' must be above 1000 and the source must equal PVTCONSTERRSOURCE. Every number raised
        ' here, from 1001 to 1051, passes the first test, while a number of exactly 1000 does not.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        If Err.Number > 1000 And Err.Source = PVTCONSTERRSOURCE Then
            Wrap_CoReport_CHKERR = True
        Else
            Wrap_CoReport_CHKERR = False
        End If


        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Function


    '-------------------------------------------------------
    '機能:スプール出力
    '-------------------------------------------------------
    Public Function Wrap_CoPrintOut(ByRef wrk As Integer) As Integer

        Dim status As Integer

        ' Sends the open form to output through PrintOut. Any CnException gives -7, the
        ' unspecified-error message, raised as error 1006.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintOut = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Try
                        PVTCnForm.PrintOut()

                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -7
                    End Try

                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '戻り値の設定
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
            Wrap_CoPrintOut = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -5 Then
            errMessage = "スプール用ディスク容量不足 "
        ElseIf status = -6 Then
            errMessage = "スプール用メモリ不足"
        ElseIf status = -7 Then
            errMessage = "特定できないエラー "

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintOut = 8
            Err.Number = 1006
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function


    '-------------------------------------------------------
    '機能:例外処理で締まる関数
    '-------------------------------------------------------
    Public Function Wrap_ExceptionTerm(ByRef wrk As Integer) As Integer
        ' Cleanup for callers that are handling an exception: when a successful init is still in
        ' effect it aborts the job, and otherwise it does nothing. A runtime error in the steps
        ' above jumps to L0, so the method ends at ExitFunc with the result 0.
        On Error GoTo L0

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_ExceptionTerm = 0

        ' PVTCoInitFlag is set only by a successful Wrap_CoINIT or Wrap_CoINITNAME. A session that
        ' never started, or that Wrap_CoAbort or a clean Wrap_CoTerm ended, is not aborted again.
        If PVTCoInitFlag = True Then
            Call Wrap_CoAbort(wrk)
            PVTCoInitFlag = False
        End If

L0:
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
    End Function

    ''' <summary>
    ''' Sets whether the named layer of the open form is visible when printed. A missing form gives
    ''' -2, an unknown layer -4, and a CnException while setting the flag -3. Negative statuses
    ''' raise error 1040, the same number Wrap_CoActiveLayer uses.
    ''' </summary>
    Public Function Wrap_CoLayerVisible(ByVal layer As String, ByVal mode As Boolean) As Integer
        Dim status As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)


        Wrap_CoLayerVisible = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -2
                Else


                    Dim cnLr As Hos.CnDraw.CnLayer

                    Try
                        ' The layer is found by name in the form's layer collection; a CnException
                        ' in that lookup reaches the outer handler as -4.
                        cnLr = PVTCnForm.CnLayers.Items(layer)
                        Try
                            cnLr.VisibleAtPrint = mode
                            status = 0
                        Catch ex As ExceptionInfo.CnException
                            status = -3
                        End Try
                    Catch ex As ExceptionInfo.CnException
                        status = -4
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
            Wrap_CoLayerVisible = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'フォームファイル名が未オープン
            errMessage = "フォームファイル未オープン"
        ElseIf status = -3 Then
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            errMessage = "レイヤ名エラー "
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoLayerVisible = 8
            Err.Number = 1040
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Assigns X and Y as the offsets of the named layer on the open form. A missing form gives -2,
    ''' an unknown layer -7, and a failed assignment -3; errors raise 1041.
    ''' </summary>
    Public Function Wrap_CoLayerShiftPos(ByVal layer As String, ByVal X As Integer, ByVal Y As Integer) As Integer
        Dim status As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)


        Wrap_CoLayerShiftPos = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -2
                Else


                    Dim cnLr As Hos.CnDraw.CnLayer

                    Try
                        ' The lookup sits in the outer Try and the offset assignments in the inner
                        ' one, so the lookup failure (-7) is kept apart from the assignment
                        ' failure (-3).
                        cnLr = PVTCnForm.CnLayers.Items(layer)
                        Try
                            cnLr.OffsetX = X
                            cnLr.OffsetY = Y
                            status = 0
                        Catch ex As ExceptionInfo.CnException
                            status = -3
                        End Try
                    Catch ex As ExceptionInfo.CnException
                        status = -7
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
            Wrap_CoLayerShiftPos = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'フォームファイル名が未オープン
            errMessage = "フォームファイル未オープン"
        ElseIf status = -3 Then
            errMessage = "設定エラー"
        ElseIf status = -7 Then
            errMessage = "レイヤ名エラー "
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoLayerShiftPos = 8
            Err.Number = 1041
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Prepares for preview by moving off a printer whose name contains "PDF" or the other checked
    ''' substring. In that case the first printer in CnDraw's list whose name has neither substring
    ''' and no FAX becomes active, and the old name is saved for Wrap_CoPreviewFinish. It must run
    ''' before Wrap_CoINIT, because Wrap_CoSetPrinter refuses while a job or form exists. A failure
    ''' raises error 1050.
    ''' </summary>
    Public Function Wrap_CoPreviewReady() As Integer '//データ不変/'09.07.10
        Dim status, cnt As Short
        Dim printernametmp As String
        Dim pn As String

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoPreviewReady = 0

        printernametmp = ""
        status = CShort(Wrap_CoGetPrinter(printernametmp))
        Dim errMessage As String
        errMessage = ""
        If status = -3 Then
            '設定エラー
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            'インスタンス生成エラー
            errMessage = "インスタンス作成エラー "
        End If

        If status >= 0 Then
            ' For example, with 'Office PDF' active and a list of 'Office PDF', 'Fax Line' and
            ' 'Laser 1', the loop skips the first two names and switches to 'Laser 1'.
            If InStr(1, printernametmp, "PDF") > 0 Or _
                InStr(1, printernametmp, "Acrobat") > 0 Then
                For cnt = 0 To PVTCnDraw.CnPrinters.Count - 1
                    pn = PVTCnDraw.CnPrinters.Item(cnt).PrinterName
                    ' The FAX test upper-cases the name first, so 'Fax' or 'fax' is skipped too.
                    ' The other two tests call InStr with its default comparison.
                    If InStr(1, pn, "PDF") = 0 And _
                        InStr(1, pn, "Acrobat") = 0 And _
                        InStr(1, UCase(pn), "FAX") = 0 Then
                        ' The original name is saved before the switch so Wrap_CoPreviewFinish can
                        ' restore it, and it is cleared again if the switch fails.
                        PVTSavePrinterName = printernametmp
                        status = CShort(Wrap_CoSetPrinter(pn))

                        If status = -1 Then
                            'CoSetPrinter関数が２回以上呼ばれた
                            errMessage = "初期化済エラー"
                        ElseIf status = -2 Then
                            'プリンタ名が取得しなかった
                            errMessage = "プリンタ名エラー "
                        ElseIf status = -3 Then
                            '設定エラー
                            errMessage = "設定エラー"
                        ElseIf status = -4 Then
                            'インスタンス生成エラー
                            errMessage = "インスタンス作成エラー "
                        End If

                        ' The first successful switch ends the search. If no printer qualifies,
                        ' nothing changes and the method still exits normally with 0.
                        If status >= 0 Then
                            Exit For
                        Else
                            PVTSavePrinterName = ""
                            GoTo L0
                        End If
                    End If
                Next
            End If

            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function 'エラー出ても内部のエラーで報告するのでーとばす/'09.07.10
        End If
' Reached on a negative status from either printer call. It raises error 1050 with the message
' chosen above.
L0:
        Wrap_CoPreviewReady = 8
        Err.Number = 1050
        Err.Source = PVTCONSTERRSOURCE
        Err.Description = errMessage
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Undoes Wrap_CoPreviewReady by making the saved printer active again, then clears the saved
    ''' name, so a second call does nothing. Like the ready step, it must run while no job or form
    ''' is open, and a failed restore raises error 1051.
    ''' </summary>
    Public Function Wrap_CoPreviewFinish() As Integer '//データ不変/'09.07.10
        Dim status As Short
        Dim errMessage As String

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoPreviewFinish = 0

        ' An empty saved name means Wrap_CoPreviewReady did not switch printers, so there is
        ' nothing to restore.
        If PVTSavePrinterName <> "" Then
            status = CShort(Wrap_CoSetPrinter(PVTSavePrinterName))

            errMessage = ""
            If status = -1 Then
                'CoSetPrinter関数が２回以上呼ばれた
                errMessage = "初期化済エラー"
            ElseIf status = -2 Then
                'プリンタ名が取得しなかった
                errMessage = "プリンタ名エラー "
            ElseIf status = -3 Then
                '設定エラー
                errMessage = "設定エラー"
            ElseIf status = -4 Then
                'インスタンス生成エラー
                errMessage = "インスタンス作成エラー "
            End If

            ' A failed restore also clears the saved name, so a later call does not try the
            ' original printer again.
            If status < 0 Then
                PVTSavePrinterName = ""
                GoTo L0
            End If
        End If

        PVTSavePrinterName = ""

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Exit Function

L0:
        Wrap_CoPreviewFinish = 8
        Err.Number = 1051
        Err.Source = PVTCONSTERRSOURCE
        Err.Description = errMessage
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function

    ''' <summary>
    ''' Returns the active printer's name through the ByRef argument. A missing engine gives -4 and
    ''' a CnException gives -3, both raised as error 1022. Wrap_CoPreviewReady and
    ''' Wrap_CoPrinterReadyCheck build on this method.
    ''' </summary>
    Public Function Wrap_CoGetPrinter(ByRef printername As String) As Integer '//データ不変/'09.07.10

        Dim status As Short

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoGetPrinter = 0

        If PVTCnDraw Is Nothing Then
            status = -4
        Else
            Try
                printername = PVTCnDraw.ActivePrinter.PrinterName
                status = 0
            Catch ex As ExceptionInfo.CnException
                status = -3
            End Try
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoGetPrinter = 0
        ElseIf status = -3 Then
            '設定エラー
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            'インスタンス生成エラー
            errMessage = "インスタンス生成エラー"

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoGetPrinter = 8
            Err.Number = 1022
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Reads the active printer's print quality into a Single, with the same statuses and error
    ''' 1022 as Wrap_CoGetPrinter.
    ''' </summary>
    Public Function Wrap_CoGetPrinterQuality(ByRef printerquality As Single) As Integer
        Dim status As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoGetPrinterQuality = 0

        If PVTCnDraw Is Nothing Then
            status = -4
        Else
            Try
                printerquality = PVTCnDraw.ActivePrinter.PrintQuality
                status = 0
            Catch ex As ExceptionInfo.CnException
                status = -3
            End Try
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoGetPrinterQuality = 0
        ElseIf status = -3 Then
            '設定エラー
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            'インスタンス生成エラー
            errMessage = "インスタンス生成エラー"

        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoGetPrinterQuality = 8
            Err.Number = 1022
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Makes the named printer active for later jobs. It returns -1 while a job or an open form
    ''' exists, so it works only before an init or after Wrap_CoTerm or Wrap_CoAbort. Errors raise
    ''' 1022.
    ''' </summary>
    Public Function Wrap_CoSetPrinter(ByVal printername As String) As Integer '//データ不変/'09.07.10

        Dim status As Short

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoSetPrinter = 0

        If PVTCnDraw Is Nothing Then
            status = -4
        Else

            If PVTCnJob IsNot Nothing Then
                status = -1
            Else
                If PVTCnForm IsNot Nothing Then  'ADD/'10.02.04
                    status = -1
                Else
                    Try
                        ' The printer is found by name in the engine's printer collection.
                        ' ActivePrinter is assigned only when the lookup succeeds, and a
                        ' CnException gives -3.
                        PVTCnDraw.ActivePrinter = PVTCnDraw.CnPrinters.Items(printername)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoSetPrinter = 0
        ElseIf status = -1 Then
            '初期化済エラー
            errMessage = "CoInit関数コール済み"
        ElseIf status = -2 Then
            'プリンタ名が取得しなかった
            errMessage = "プリンタ名エラー"
        ElseIf status = -3 Then
            '設定エラー
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            'インスタンス生成エラー
            errMessage = "インスタンス作成エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetPrinter = 8
            Err.Number = 1022
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    'Ok(0) when a default printer is set, -999 no default printer, 8 error - unspecified
    Public Function Wrap_CoPrinterReadyCheck(ByVal PrintStatus As Integer) As Long

        ' Checks that an active printer name exists before printing starts. A blank name shows a
        ' critical message box titled with the application's product name and sets the result to
        ' -999, but the call still exits normally.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Dim status As Integer
        Dim errMessage As String

        Wrap_CoPrinterReadyCheck = 0

        errMessage = ""
        Dim printerName As String = ""
        status = Wrap_CoGetPrinter(printerName)
        If status = -3 Then
            '設定エラー
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            'インスタンス生成エラー
            errMessage = "インスタンス作成エラー "
        End If

        If status >= 0 Then
            ' Trim makes a name made only of spaces count as no printer.
            If Trim(printerName) = "" Then
                MsgBox("「通常使うプリンター」が設定されていません。" & vbNewLine & _
                        "「デバイスとプリンター」で設定されているか確認してください。" _
                        , MsgBoxStyle.Critical, My.Application.Info.ProductName)

                Wrap_CoPrinterReadyCheck = -999
            End If

            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function 'エラー出ても内部のエラーで報告するのでーとばす/'09.07.10
        End If

        ' Only a negative status from Wrap_CoGetPrinter reaches this raise of error 1051, the same
        ' number Wrap_CoPreviewFinish uses.
        Wrap_CoPrinterReadyCheck = 8
        Err.Number = 1051
        Err.Source = PVTCONSTERRSOURCE
        Err.Description = errMessage
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Draws an image file scaled to fit the box of width ww and height hh at (sx, sy), keeping its
    ''' aspect ratio and centring it. The natural size comes from the file's own resolutions. With
    ''' expand 0 the image can only shrink, while a nonzero expand also lets it grow to fill the
    ''' box. A CnException gives -3 and raises error 1027.
    ''' </summary>
    Public Function Wrap_CoPrintImageArea(ByVal sx As Integer, ByVal sy As Integer, ByVal ww As Integer, ByVal hh As Integer, ByVal fname As String, ByRef wrk As Integer, Optional ByRef expand As Short = 0) As Integer
        Dim status As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
        Wrap_CoPrintImageArea = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -1
                Else

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    'CoREport処理部
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    Dim bmp As Bitmap
                    Dim cnImg As Hos.CnDraw.Object.CnImage
                    Dim ptStart As Point
                    Dim sizDest As Size
                    Dim movx As Integer, movy As Integer
                    Dim cw As Single, ch As Single

                    Try
                        bmp = New Bitmap(fname)

                        ' ch and cw are the box size divided by the natural size on each axis,
                        ' where the natural size is pixels divided by the file's dpi times 2540.
                        ' For a 600 by 300 pixel file at 300 dpi the natural size is 5080 by 2540,
                        ' so a 2540-square box gives cw 0.5 and ch 1.
                        ch = hh / (bmp.Height / bmp.VerticalResolution * 2540)
                        ' Clamping a ratio to 1 when expand is 0 keeps an image smaller than the
                        ' box at its natural size, for example a ratio of 2 becomes 1.
                        If expand = 0 And ch > 1 Then ch = 1

                        cw = ww / (bmp.Width / bmp.HorizontalResolution * 2540)
                        If expand = 0 And cw > 1 Then cw = 1

                        ' The smaller ratio is used so both sides fit, and c converts pixels
                        ' straight to drawing units. In the example, cw 0.5 gives c = 0.5 / 300 *
                        ' 2540, about 4.233, so the drawn size is 2540 by 1270.
                        Dim c As Single
                        If ch > cw Then
                            c = cw / bmp.HorizontalResolution * 2540
                        Else
                            c = ch / bmp.VerticalResolution * 2540
                        End If

                        ' ptStart is (0, 0) here; the position, including the centring offsets, is
                        ' written to StartX and StartY afterwards.
                        ptStart = New Point(0, 0)
                        sizDest = New Size(bmp.Width * c, bmp.Height * c)
                        cnImg = New Hos.CnDraw.Object.CnImage(fname, ptStart, sizDest)

                        '90/'08.11.06
                        If ww > (bmp.Width * c) Then
                            ' Leftover space is split evenly on each side. With the 2540-square
                            ' box and a 2540 by 1270 image, movx is 0 and movy is (2540 - 1270) /
                            ' 2 = 635, which is later added to sy.
                            movx = (ww - (bmp.Width * c)) / 2
                        Else
                            movx = 0
                        End If
                        If hh > (bmp.Height * c) Then
                            movy = (hh - (bmp.Height * c)) / 2
                        Else
                            movy = 0
                        End If
                        ' The bitmap is disposed only after every size and offset calculation that
                        ' reads it has run.
                        bmp.Dispose()


                        '描画するイメージの開始X座標を指定する
                        cnImg.StartX = sx + movx
                        '描画するイメージの開始Y座標を指定する
                        cnImg.StartY = sy + movy


                        '描画するかどうか
                        cnImg.Visible = True
                        PVTCnForm.Draw(cnImg)
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try

                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoPrintImageArea = 0
        ElseIf status = -1 Then
            '初期化らない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'パラメータエラー
            errMessage = "パラメータエラー"
        ElseIf status = -3 Or status = -4 Or _
                status = -5 Or status = -6 Or status = -7 Then
            errMessage = "描画エラー"
        ElseIf status = -8 Then
            '不正なファイル
            errMessage = "不正なファイル形式"
        ElseIf status = -10 Then
            'リソースエラー
            errMessage = "テンポラリファイル作成エラー"
        ElseIf status = -11 Then
            errMessage = "ＴＩＦＦファイル変換エラー"
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoPrintImageArea = 8
            Err.Number = 1027
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If
    End Function

    ''' <summary>
    ''' Passes straight through to the engine's printer setup dialog and returns its result, with
    ''' printerName handed on by reference. There is no status mapping, no error raising and no
    ''' gblFuncStack call here.
    ''' </summary>
    Public Function ShowPrinterSetup(ByRef printerName As String) As Hos.CnDraw.Constants.ConDialogResult '印刷設定表示(差込、レポート連動処理用)     /10.01.05
        Return PVTCnDraw.ShowPrinterSetup(printerName)
    End Function

    ''' <summary>
    ''' Copies the active printer and eight of its settings, from collation to print quality, onto a
    ''' CnView's printer. Like Wrap_CoSetPrinter, it returns -1 while a job or form exists; a
    ''' CnException gives -3, and errors raise 1022.
    ''' </summary>
    Public Function Wrap_CoSetSettings(ByRef cnView As Hos.CnView.CnView) As Integer
        Dim status As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)

        Wrap_CoSetSettings = 0

        If PVTCnDraw Is Nothing Then
            status = -4
        Else
            If PVTCnJob IsNot Nothing Then
                status = -1
            Else
                If PVTCnForm IsNot Nothing Then
                    status = -1
                Else
                    Try
                        ' The CnView printer is looked up in CnView's own list by the active
                        ' printer's name, so both components must list the printer under the same
                        ' name.
                        cnView.Printer = cnView.Printers.Items(PVTCnDraw.ActivePrinter.PrinterName)
                        With cnView.Printer
                            .Collate = PVTCnDraw.ActivePrinter.Collate
                            .Color = PVTCnDraw.ActivePrinter.Color
                            .Copies = PVTCnDraw.ActivePrinter.Copies
                            .DefaultSource = PVTCnDraw.ActivePrinter.DefaultSource
                            .Duplex = PVTCnDraw.ActivePrinter.Duplex
                            .Orientation = PVTCnDraw.ActivePrinter.Orientation
                            .PaperSize = PVTCnDraw.ActivePrinter.PaperSize
                            .PrintQuality = PVTCnDraw.ActivePrinter.PrintQuality
                        End With
                        status = 0
                    Catch ex As ExceptionInfo.CnException
                        status = -3
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""
        If status = 0 Then
            '正常終了
            Wrap_CoSetSettings = 0
        ElseIf status = -1 Then
            '初期化済エラー
            errMessage = "CoInit関数コール済み"
        ElseIf status = -2 Then
            'プリンタ名が取得しなかった
            errMessage = "プリンタ名エラー"
        ElseIf status = -3 Then
            '設定エラー
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            'インスタンス生成エラー
            errMessage = "インスタンス作成エラー"
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoSetSettings = 8
            Err.Number = 1022
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Makes the named layer the form's active layer. Both the lookup and the assignment run inside
    ''' the inner Try, so a CnException from either gives -3. Errors raise 1040, the same number
    ''' Wrap_CoLayerVisible uses.
    ''' </summary>
    Public Function Wrap_CoActiveLayer(ByVal layer As String) As Integer
        Dim status As Short
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)


        Wrap_CoActiveLayer = 0

        If PVTCnDraw Is Nothing Then
            status = -1
        Else
            If PVTCnJob Is Nothing Then
                status = -1
            Else
                If PVTCnForm Is Nothing Then
                    status = -2
                Else

                    Try
                        Try
                            PVTCnForm.ActiveLayer = PVTCnForm.CnLayers.Items(layer)
                            status = 0
                        Catch ex As ExceptionInfo.CnException
                            status = -3
                        End Try
                    Catch ex As ExceptionInfo.CnException
                        status = -4
                    End Try
                End If
            End If
        End If

        Dim errMessage As String
        errMessage = ""

        If status = 0 Then
            '正常終了
            Wrap_CoActiveLayer = 0
        ElseIf status = -1 Then
            '初期化処理をしていない
            errMessage = "初期化処理未実行"
        ElseIf status = -2 Then
            'フォームファイル名が未オープン
            errMessage = "フォームファイル未オープン"
        ElseIf status = -3 Then
            errMessage = "設定エラー"
        ElseIf status = -4 Then
            errMessage = "レイヤ名エラー "
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Exit処理
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If status >= 0 Then
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, False)
            Exit Function
        Else
            Wrap_CoActiveLayer = 8
            Err.Number = 1040
            Err.Source = PVTCONSTERRSOURCE
            Err.Description = errMessage
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

End Class

' Edits two settings, the data save folder and the printer, which are held in the globals
' gcSavePath and gcPrinter. Load copies both into text boxes and remembers the printer in
' PVT_Printer. The browse buttons change only the text boxes, the apply buttons copy a text box
' into its global at once, and Save writes both to Settings.ini before closing. Every close runs
' through FrmConfig_FormClosing, which reads PVT_ENDFLG (set by Load, Save, Cancel or a refused
' close) to choose the confirmation, whether to restore the printer and whether to show frmMain.
' Each handler brackets its work with gblFuncStack.StartFunc and ExitFunc and reports errors
' through DispError.
Option Strict Off
Option Explicit On
Imports Hos.CnView
Imports Hos.CnDraw
Public Class frmConfig
    ''' <summary>
    ''' Passed with the current method name to every StartFunc and ExitFunc call in this class.
    ''' </summary>
    Const MODULE_NAME As String = "FrmConfig"

    '保存方法の判定
    Private PVT_ENDFLG As Integer

    ''' <summary>
    ''' PVT_ENDFLG holds one of these three values, and FormClosing reads it, so a handler must set
    ''' it before calling Me.Close.
    ''' </summary>
    Private Const ci_END_Cancel As Integer = 0      '「キャンセル」ボタン押下（メニューに戻る）
    Private Const ci_END_SAVE As Integer = 2        '「保存」ボタン押下（保存して、メニューに戻る）
    Private Const ci_END_Quit As Integer = 1        '「閉じる」ボタン押下

    'デフォルトプリンター
    Private PVT_Printer As String

    '===================================================================================
    '処理説明    : 初期処理
    '関数名      : frmConfig_Load
    '引数        : なし
    '戻り値      : なし
    '備考        : なし
    '更新履歴    : ver1.0.0(2009/11/06) タスク結合 ---------------------------------------
    '             :                     新規作成
    '===================================================================================
    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' gblFuncStack is created, if absent, before the error handler is armed, because the
        ' TRAP_ERROR block calls DispError on it; the same guard opens every handler in this form.
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ' *************  データ保存場所
        TxtBoxFolder.Text = gcSavePath

        ' *************  プリンター選択
        TxtBoxPrinter.Text = gcPrinter
        ' Snapshot of the printer: when the form is cancelled, FormClosing copies it back into
        ' gcPrinter and passes it to gblSetPrinter.
        PVT_Printer = gcPrinter


        ' The default outcome is Quit, so a title-bar close asks whether to exit; Save and Cancel
        ' overwrite this value before they call Me.Close.
        PVT_ENDFLG = ci_END_Quit
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

TRAP_ERROR:
        gblFuncStack.DispError("", True)
    End Sub

    '===================================================================================
    '処理説明    ： フォルダブラウズイベント関数
    '関数名      ： CmdBtnBrowseFolder_Click 
    '引数        ：なし
    '戻り値      ： なし
    '備考        ： 
    '更新履歴    ： 
    '===================================================================================
    Private Sub CmdBtnBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnBrowseFolder.Click
        Dim strFoldPath As String
        Dim Fold As FolderBrowserDialog

        strFoldPath = ""
        Fold = New FolderBrowserDialog

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        ' The dialog opens on the folder currently in the text box, so an unapplied earlier pick
        ' is the starting point rather than gcSavePath.
        Fold.SelectedPath = TxtBoxFolder.Text
        ' Cancelling the dialog leaves the text box unchanged, and gcSavePath is never touched
        ' here; it changes only through CmdBtnFolder or Save.
        If (Fold.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            'フォルダパス取得
            strFoldPath = Fold.SelectedPath

            ' The text box keeps its previous path unless gblIsNotRoot accepts the selection.
            If (gblIsNotRoot(strFoldPath, True) = True) Then
                '全ての条件が正しい場合
                TxtBoxFolder.Text = strFoldPath
            End If
        End If
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

TRAP_ERROR:
        gblFuncStack.DispError("", True)
    End Sub


    '===================================================================================
    '処理説明    ：フォルダ選択イベント関数
    '関数名      ：CmdBtnFolder_Click
    '引数        ：なし
    '戻り値      ：なし
    '備考        ：
    '更新履歴    ：
    '===================================================================================
    Private Sub CmdBtnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnFolder.Click
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        ' Applies the path to the global at once but does not write Settings.ini, and the cancel
        ' path in FormClosing does not restore it.
        gcSavePath = TxtBoxFolder.Text
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub
TRAP_ERROR:
        gblFuncStack.DispError("", True)
    End Sub

    '===================================================================================
    '処理説明    ： プリンタ選択ダイアログ
    '関数名      ： CmdBtnBrowsePrinter_Click 
    '引数        ：なし
    '戻り値      ： なし
    '備考        ： 
    '更新履歴    ： 
    '===================================================================================
    Private Sub CmdBtnBrowsePrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnBrowsePrinter.Click
        Dim lastPrinter As String = ""
        Dim strPrinterName As String

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        ' With zero installed printers, a message is shown and the handler returns without opening
        ' the setup dialog or changing the text box.
        Dim iCnt As Integer = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count
        If iCnt = 0 Then
            MsgBox("「通常使うプリンター」が設定されていません。" + vbCrLf + "「デバイスとプリンター」で設定されているか確認してください。", _
                    MsgBoxStyle.Critical, My.Application.Info.ProductName)
            ' ExitFunc is called on this early return too, so each StartFunc stays paired.
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
            Exit Sub
        End If

        strPrinterName = ""
        ' The current printer name is read into strPrinterName, which is then handed to
        ' ShowPrinterSetup.
        Call goCoRepObj.Wrap_CoGetPrinter(strPrinterName)

        If goCoRepObj.ShowPrinterSetup(strPrinterName) = Hos.CnDraw.Constants.ConDialogResult.ConDialogOK Then
            ' After OK, the name is read again from goCoRepObj rather than taken from
            ' strPrinterName; it reaches gcPrinter only through CmdBtnPrinter or Save.
            goCoRepObj.Wrap_CoGetPrinter(lastPrinter)
            '規定プリンタ名称
            TxtBoxPrinter.Text = lastPrinter
        End If
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

TRAP_ERROR:
        gblFuncStack.DispError("", True)
    End Sub




    '===================================================================================
    '処理説明    ： 印刷プリンタ選択ボタン
    '関数名      ： CmdBtnPrinter_Click
    '引数        ： なし
    '戻り値      ： なし
    '備考        ： 
    '更新履歴    ： 
    '===================================================================================
    Private Sub CmdBtnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnPrinter.Click
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        gcPrinter = TxtBoxPrinter.Text
        ' The snapshot moves with the applied printer, so a later cancel restores this value
        ' instead of the one present at load.
        PVT_Printer = gcPrinter
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

TRAP_ERROR:
        gblFuncStack.DispError("", True)
    End Sub

    '===================================================================================
    '処理説明    ： 保存ボタン
    '関数名      ： CmdBtnSave_Click event procedure
    '引        ： なし.
    '戻り値      ： なし
    '備考        ： 
    '更新履歴    ： 
    '===================================================================================
    Private Sub CmdBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnSave.Click

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Dim bRet As MsgBoxResult
        ' Answering Cancel here leaves the form open with PVT_ENDFLG unchanged.
        bRet = MsgBox("環境設定を保存します。よろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "診療選択肢評価図描画システム")
        If (bRet = MsgBoxResult.Ok) Then
            gcSavePath = TxtBoxFolder.Text
            ' Both values go under section SystemInfo of Settings.ini; the printer key is spelled
            ' DefultPrinter, and any reader must use that exact key.
            gblWriteIniData("Settings.ini", False, "SystemInfo", "SaveDataPath", gcSavePath)
            gcPrinter = TxtBoxPrinter.Text
            gblWriteIniData("Settings.ini", False, "SystemInfo", "DefultPrinter", gcPrinter)

            ' Set before Me.Close because Close raises FormClosing, which, given this value, asks
            ' no question and goes straight to frmMain.Show.
            PVT_ENDFLG = ci_END_SAVE
            Me.Close()
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

TRAP_ERROR:
        gblFuncStack.DispError("", True)
        Exit Sub
    End Sub

    '===================================================================================
    '処理説明    : 画面終了時処理
    '関数名      : FrmConfig_FormClosing
    '引数        : なし
    '戻り値      : なし
    '備考        : なし
    '更新履歴    : ver1.0.0(2009/11/06) タスク結合 ---------------------------------------
    '             :                     新規作成
    '===================================================================================
    Private Sub FrmConfig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ' Once gblQuitFlg is set, the close proceeds with no prompt, no printer restore and no
        ' frmMain.Show.
        If (gblQuitFlg = True) Then
            '終了フラグが立っている場合、以降の処理を中止
            gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
            Exit Sub
        End If

        Dim bRet As MsgBoxStyle
        Dim strMessage As String

        strMessage = ""
        ' Save matches neither branch and leaves strMessage empty, so no question is asked for it.
        If (PVT_ENDFLG = ci_END_Cancel) Then
            strMessage = "初期メニュー画面に戻ってもよろしいですか？"
        ElseIf (PVT_ENDFLG = ci_END_Quit) Then
            strMessage = "終了してもよろしいですか？"
        End If

        '初期表示時の確認メッセージ
        bRet = MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.YesNo
        ' bRet starts at AbortRetryIgnore + YesNo, that is 2 + 4 = 6, which is the same number as
        ' MsgBoxResult.Yes; it keeps that value when no question is asked.
        If strMessage <> "" Then

            bRet = MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "診療選択肢評価図描画システム")
        End If

        ' The result is 6 both when no prompt was shown and when the user answered Yes, so both
        ' allow the close; No returns 7 and falls to the Else branch.
        If (bRet = (MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.YesNo)) Then
            If (PVT_ENDFLG = ci_END_Quit) Then
                ' With gblQuitFlg set, any later FormClosing here returns at the check above
                ' without prompting.
                gblQuitFlg = True
            ElseIf (PVT_ENDFLG = ci_END_Cancel) Then
                ' On cancel, the snapshot printer is put back and reapplied through gblSetPrinter;
                ' the save path is not restored.
                gcPrinter = PVT_Printer
                gblSetPrinter(gcPrinter)
            End If

            'メニューへ戻る
            frmMain.Show()
        Else
            ' On No, the close is cancelled and the flag reverts to Quit, so the next title-bar
            ' close asks about exiting even if Cancel was pressed before.
            PVT_ENDFLG = ci_END_Quit
            '画面を閉じるのをキャンセル
            e.Cancel = True
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

' An error here cancels the close first, so the form stays open after DispError reports it.
TRAP_ERROR:
        '画面を閉じるのをキャンセル
        e.Cancel = True
        gblFuncStack.DispError("", True)
        Exit Sub
    End Sub

    '===================================================================================
    '処理説明    ： キャンセル
    '関数名      ： CmdBtnCancel_Click event procedure
    '引数        ： なし.
    '戻り値      ： なし
    '備考        ： 
    '更新履歴    ： 
    '===================================================================================
    Private Sub CmdBtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnCancel.Click
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo TRAP_ERROR

        '■エラートラップ
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        ' Must be set before Me.Close, because the FormClosing raised by Close reads it to ask
        ' about returning to the menu and to restore the printer.
        PVT_ENDFLG = ci_END_Cancel

        Me.Close()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

TRAP_ERROR:
        gblFuncStack.DispError("", True)
        Exit Sub
    End Sub

End Class

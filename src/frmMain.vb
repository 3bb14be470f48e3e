' Main window of a Windows Forms program. On load it applies the skin, prepares the data files,
' creates a WORK folder under the system temp path, creates the print object, and reads the save
' folder and default printer from Settings.ini. Its buttons pick a CSV file, open it in frmEdit,
' start frmEdit with empty data, open frmConfig, or close the window. Every handler creates the
' shared gblFuncStack if it is missing, brackets its work with StartFunc and ExitFunc, and sends
' errors through On Error to DispError. Closing asks for confirmation unless gblQuitFlg is set,
' then deletes the WORK folder.
Option Strict On
Option Explicit On

Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' Passed to StartFunc and ExitFunc together with the current method name.
    ''' </summary>
    Private Const MODULE_NAME As String = "FrmMain"

    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' StartFunc and the ErrHandle block both use gblFuncStack, so it is created here before On
        ' Error is set. The same guard opens every handler.
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        ' After an error, control jumps to ErrHandle, which only calls DispError, so ExitFunc is
        ' not called for this method.
        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        ''スキン適用
        Call gInitSkin()

        ''データファイルの初期化
        Call gCopyDataFile()
        ''ワーク用フォルダ設定
        gcTempPath = Path.GetTempPath & Application.CompanyName & "\" & _
                      Application.ProductName & "\WORK\"
        If gblExistFile(gcTempPath, vbDirectory) = False Then
            ''フォルダが存在しない場合は、作成する
            MkDir(gcTempPath)
        End If

        ''印刷オブジェクト
        goCoRepObj = New clsCoRep

        ''保存データパス
        gcSavePath = gcReadIniData("Settings.ini", False, "SystemInfo", "SaveDataPath", "")
        ''デフォルトプリンタ名
        gcPrinter = gcReadIniData("Settings.ini", False, "SystemInfo", "DefultPrinter", "")
        ''デフォルトプリンタ設定
        If Trim(gcPrinter) <> "" Then
            ' gblSetPrinter is called only when the ini value is not blank. A blank value leaves
            ' the printer untouched.
            Call gblSetPrinter(gcPrinter)
        End If
        ' fileName
        TxtBoxFileName.Text = ""
        ''強制終了フラグをFalseにセット
        gblQuitFlg = False
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ' Exit Sub keeps the normal path from falling into ErrHandle.
        Exit Sub
ErrHandle:
        Call gblFuncStack.DispError("", True)
    End Sub

    ''' <summary>
    ''' Child forms are opened with this form as Owner while it is hidden. If gblQuitFlg is True
    ''' when this form becomes active again, it closes itself.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        ''エラー時の飛び先を指定
        On Error GoTo ErrHandle

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ''アプリケーション終了
        If gblQuitFlg = True Then
            ' With gblQuitFlg True, FrmMain_FormClosing skips the confirmation and deletes the
            ' WORK folder directly.
            Me.Close()
        End If
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Exit Sub
ErrHandle:
        Call gblFuncStack.DispError("", True)
    End Sub

    Private Sub CmdBtnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles CmdBtnBrowse.Click
        Dim oDialog As New OpenFileDialog        ''OpenFileダイアログ

        Dim strPath As String
        Dim browsePath As String

        Dim strFileType As String                ''ファイルタイプ


        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ' FileNameに初期パスを設定する
        browsePath = TxtBoxFileName.Text

        ' The starting path comes first from the text box, then from gcSavePath, and otherwise
        ' from My Documents.
        If Trim(browsePath) = "" Then
            browsePath = gcSavePath
        End If

        strPath = ""

        If Trim(browsePath) = "" Then
            ' 指定がない場合は「マイドキュメント」を初期パスとして設定する
            oDialog.InitialDirectory = System.Environment.GetFolderPath(
                                       Environment.SpecialFolder.Personal)
        Else

            strPath = browsePath

            ' A path that ends neither in "\" nor in ".csv" (in any case) is treated as a folder
            ' and gets a trailing "\" before gcGetDirectoryName is applied. For example, "C:\Data"
            ' becomes "C:\Data\", while "C:\Data\a.CSV" is left as it is.
            If Strings.Right(strPath, 1) <> "\" And _
                (StrConv(Strings.Right(strPath, 4), vbLowerCase) <> ".csv") Then
                strPath = strPath & "\"
            End If
            oDialog.InitialDirectory = gcGetDirectoryName(strPath)

        End If


        ' Only a CSV path pre-fills the file name. For example, "C:\Data\a.csv" gives "a.csv". In
        ' the My Documents case strPath is "", so the name stays blank.
        If (StrConv(Strings.Right(strPath, 4), vbLowerCase) = ".csv") Then
            oDialog.FileName = IO.Path.GetFileName(strPath)
        Else
            oDialog.FileName = ""
        End If


        strFileType = "csv(*.csv)|*.csv"
        oDialog.Filter = strFileType
        '''''開いているファイルタイプのインデックス値を変更するときは、index値（何番目であるか）を指定します。
        oDialog.FilterIndex = 1
        '''''新たにファイルを開く場合は、最後に開いた階層を示す場合はTrue
        oDialog.RestoreDirectory = True
        oDialog.Title = "ファイルを開く"
        '''''ファイルを開く場合
        If oDialog.ShowDialog = DialogResult.OK Then
            ' A chosen file is taken only when gblIsNotRoot returns True; otherwise the text box
            ' keeps its previous value.
            If gblIsNotRoot(oDialog.FileName, False) = True Then
                TxtBoxFileName.Text = oDialog.FileName
            End If
        End If
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)
        Exit Sub

ErrHandle:
        Call gblFuncStack.DispError("", True)

    End Sub
    ''' <summary>
    ''' Reads the file named in the text box into a freshly initialized tEditData. Only when
    ''' gblReadData returns True does it hide this form and show frmEdit with the data. On False
    ''' this form stays visible with the same path.
    ''' </summary>
    Private Sub CmdBtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnSelect.Click
        Dim oEditForm As New frmEdit
        Dim strFileName As String
        Dim output As tEditData = Nothing

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ''構造体の初期化
        output.Initialize()

        strFileName = TxtBoxFileName.Text

        ' The cursor is reset to default both after the If block and in ErrHandle, so a failed
        ' read does not leave the wait cursor showing.
        Me.Cursor = Cursors.WaitCursor
        If gblReadData(strFileName, output) = True Then

            ' The form is hidden rather than closed, because it stays the edit form's Owner.
            Me.Hide()

            Call oEditForm.gSetEditData(output)

            oEditForm.Owner = Me
            oEditForm.Show()
        End If
        Me.Cursor = Cursors.Default
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Exit Sub
ErrHandle:
        Me.Cursor = Cursors.Default
        Call gblFuncStack.DispError("", True)

    End Sub

    ''' <summary>
    ''' Works like CmdBtnSelect_Click but reads no file. frmEdit receives an empty, freshly
    ''' initialized tEditData.
    ''' </summary>
    Private Sub CmdBtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnNew.Click
        Dim oEditForm As New frmEdit
        Dim output As tEditData = Nothing

        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If

        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Me.Cursor = Cursors.WaitCursor
        ''構造体の初期化
        output.Initialize()

        ''引数にセットする
        Call oEditForm.gSetEditData(output)

        Me.Hide()

        oEditForm.Owner = Me
        oEditForm.Show()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Me.Cursor = Cursors.Default
        Exit Sub
ErrHandle:
        Me.Cursor = Cursors.Default
        Call gblFuncStack.DispError("", True)

    End Sub

    ''' <summary>
    ''' Opens frmConfig with the same hide-and-own pattern used for frmEdit.
    ''' </summary>
    Private Sub CmdBtnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnConfig.Click
        Dim oCFGForm As frmConfig
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        oCFGForm = New frmConfig

        Me.Hide()

        oCFGForm.Owner = Me
        oCFGForm.Show()
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Exit Sub
ErrHandle:
        Call gblFuncStack.DispError("", True)
    End Sub

    Private Sub CmdBtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnEnd.Click
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        ' Close raises FrmMain_FormClosing, which can cancel the close. ExitFunc then still runs
        ' here.
        Me.Close()
        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Exit Sub
ErrHandle:
        Call gblFuncStack.DispError("", True)
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If (gblFuncStack Is Nothing) Then
            gblFuncStack = New clsFuncStack
        End If
        
        On Error GoTo ErrHandle    ''エラー時の飛び先を指定
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        If gblQuitFlg = False Then      ''強制終了ではない場合
            ' Answering No cancels the close. Answering Yes deletes the WORK folder and releases
            ' the print object, just as the forced-quit branch does.
            If MsgBox("終了してもよろしいですか？", vbYesNo Or vbQuestion, "診療選択肢評価図描画システム") = MsgBoxResult.No Then
                e.Cancel = True
            Else
                ''ワーク用フォルダの削除
                Call mDeleteTempFolder()
                ''印刷オブジェクト
                goCoRepObj = Nothing
            End If
        Else
            ''ワーク用フォルダの削除
            Call mDeleteTempFolder()
            ''印刷オブジェクト
            goCoRepObj = Nothing
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodInfo.GetCurrentMethod.Name, True)

        Exit Sub
ErrHandle:
        ' If an error occurs during cleanup, the close is cancelled, so the window stays open
        ' after the error is shown.
        e.Cancel = True
        Call gblFuncStack.DispError("", True)
    End Sub


    ''' <summary>
    ''' Deletes gcTempPath with all its contents if it exists. There is no handler here, so an
    ''' exception from DeleteDirectory lands in the caller's ErrHandle.
    ''' </summary>
    Private Sub mDeleteTempFolder()
        If gblExistFile(gcTempPath, vbDirectory) = True Then
            ''既存のディレクトリを削除する
            Microsoft.VisualBasic.FileIO.FileSystem.DeleteDirectory(gcTempPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If


    End Sub

   
End Class

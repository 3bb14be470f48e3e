' Reads and writes key values in settings files kept under the per-user application data folder,
' using the Windows profile-string API through the Declare statements below. Both public functions
' build the full path the same way and trace entry and exit through gblFuncStack. When the caller
' passes the error flag, they send failures to a shared error display.
Option Strict Off
Option Explicit On

Imports System.Text

Module basAPI
    '機能      : API関数用モジュール

    '履歴      : V1.00  23/03/20

    '
    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Unlike the two Auto declarations, this one has no charset modifier. Visual Basic therefore
    ''' marshals its strings as ANSI, and the written text passes through the system code page.
    ''' </summary>
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String,
     ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Auto Function GetPrivateProfileInt Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer

    Private Const MODULE_NAME As String = "basAPI"

    '
    '   機能      : 初期データファイルの取得
    '
    '   返り値    : 設定ファイルの値
    '
    '履歴      : V1.00  23/03/20
    '
    'pcFileName  : データファイル名
    'pblErrTrap  : エラー処理を行うか
    'pcSec       : セクション名
    'pcKey       : キー名
    'pcDef       : 初期値

    Public Function gcReadIniData(ByVal pcFileName As String, ByVal pblErrTrap As Boolean, _
        ByVal pcSec As String, ByVal pcKey As String, Optional ByVal pcDef As String = "") As String

        Const FUNC_NAME As String = "gcReadIniData"

        Dim lcRet As String
        Dim lcPath As String
        Dim phcOut As StringBuilder
        Dim lcRoot As String
        gblFuncStack.StartFunc(MODULE_NAME, FUNC_NAME)
        On Error GoTo DispError

        '初期化
        gcReadIniData = ""
        phcOut = New StringBuilder()
        ' The API copies at most Capacity minus one characters plus a terminator, so a longer
        ' value comes back cut to 255 characters.
        phcOut.Capacity = 256

        lcRoot = clsDataPath.UserAppDataPath
        ' The separator is added only when it is missing, so the path is correct whether or not
        ' UserAppDataPath already ends in one.
        If Not lcRoot.EndsWith("\") Then
            lcRoot += "\"
        End If

        'ファイルPATHの設定.(rootからのpathに変更)
        lcPath = lcRoot & pcFileName

        'iniファイルから設定値を読み込む
        lcRet = ""
        ' The API returns the number of characters copied. A missing key or file still copies
        ' pcDef, so zero means the resulting text is empty: either an empty value, or a missing
        ' entry with an empty default.
        If GetPrivateProfileString(pcSec, pcKey, pcDef, phcOut, phcOut.Capacity, lcPath) = 0 Then

            'エラー発生時
            If pblErrTrap = True Then GoTo DispError
            lcRet = pcDef

        Else

            'エラーが発生しない場合
            lcRet = phcOut.ToString

        End If

        gcReadIniData = lcRet

        gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)
        Exit Function

DispError:
        ' This is reached from the trap branch or from any runtime error after On Error. The
        ' return value stays the empty string set at the start.
        gblFuncStack.DispError("設定ファイルの読み込みに失敗しました。", True)
        Exit Function

    End Function

    '
    '   機能      : 設定ファイルの作成
    '
    '   返り値    : 作成成功(TRUE) / 作成失敗(FALSE)
    '
    '履歴      : V1.00  23/03/20
    '
    'pcFileName  : データファイル名
    'pblErrTrap  : エラー処理を行うか
    'pcSec       : セクション名
    'pcKey       : キー名
    'pcVal       : 設定する値
    Public Function gblWriteIniData(ByVal pcFileName As String, ByVal pblErrTrap As Boolean, _
        ByVal pcSec As String, ByVal pcKey As String, ByVal pcVal As String) As Boolean
        Const FUNC_NAME As String = "gblWriteIniData"

        Dim lcPath As String
        Dim lcRoot As String
        gblFuncStack.StartFunc(MODULE_NAME, FUNC_NAME)
        On Error GoTo DispError

        '返り値の初期化
        gblWriteIniData = False

        lcRoot = clsDataPath.UserAppDataPath
        If Not lcRoot.EndsWith("\") Then
            lcRoot += "\"
        End If

        'ファイルPATHの設定.(rootからのpathに変更)
        lcPath = lcRoot & pcFileName

        '属性の設定 (まだ無いファイルは書き込みで作成する)
        If System.IO.File.Exists(lcPath) Then Call SetAttr(lcPath, vbNormal)

        'セクションにデータを書き込む
        If WritePrivateProfileString(pcSec, pcKey, pcVal, lcPath) = 0 Then

            '書き込みに失敗した場合
            If pblErrTrap Then GoTo DispError
            gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)
            Exit Function

        Else

            '書き込みに成功した場合、TRUEを返して終了
            gblWriteIniData = True

            gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)
            Exit Function

        End If

DispError:
        gblFuncStack.DispError("設定ファイルの書き込みに失敗しました。", True)
        Exit Function

    End Function

End Module

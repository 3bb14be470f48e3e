' Shared helpers: copying the program's bundled data files to the user data folder, file and path
' checks, a save dialog, reading the eight-row Shift_JIS data file into tEditData, and cleaning,
' rounding and range-checking numeric input. Routines that trace their calls go through
' gblFuncStack, so it must be assigned before they run. gblReadData drives the file path:
' gblReadCSVFile loads all lines, then mSplitData splits each row into unquoted fields that are
' copied into ptData. giCheckValRange chains gcMidDelim, gcChgVal and strform to parse a control's
' Tag, clean its text, round the value and clamp it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing
Imports Hos.CnDraw.clsBaseDraw
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports WindowsApplication1.basType

Module basCommon

    '機能      : 共通処理用関数群

    '履歴      : V1.00  23/12/28

    '
    Private Const MODULE_NAME As String = "basCommon"

    '関数トレース(エラー表示用)
    Public gblFuncStack As clsFuncStack
    '印刷オブジェクト
    Public goCoRepObj As clsCoRep
    '印刷処理のワーク領域
    Public WorkBuffer(0) As Integer
    '保存データパス
    Public gcSavePath As String = ""
    'デフォルトプリンタ名
    Public gcPrinter As String = ""
    'ワーク用フォルダ
    Public gcTempPath As String = ""
    '強制終了フラグ
    Public gblQuitFlg As Boolean

    'プログラムと一緒に配布するデータファイル
    Private ReadOnly PVT_DATA_FILES() As String = {"Settings.ini", "診療選択肢表.cfx"}

    '
    '   機能      : データファイルの初期化
    '
    '   機能説明  : プログラムのフォルダにあるデータファイルをユーザーデータフォルダにコピーする
    '               (ユーザーが保存したSettings.iniは上書きしない)
    Public Sub gCopyDataFile()
        Const FUNC_NAME As String = "gCopyDataFile"

        Dim lcSrc As String
        Dim lcDst As String

        gblFuncStack.StartFunc(MODULE_NAME, FUNC_NAME)

        For Each lcFile As String In PVT_DATA_FILES
            lcSrc = System.IO.Path.Combine(My.Application.Info.DirectoryPath, lcFile)
            lcDst = System.IO.Path.Combine(clsDataPath.UserAppDataPath, lcFile)
            If System.IO.File.Exists(lcSrc) Then
                ' Settings.ini is copied only when the user has none yet, so saved settings are
                ' kept. Every other listed file is overwritten on each call. Files missing from
                ' the program folder are skipped.
                If lcFile <> "Settings.ini" Or Not System.IO.File.Exists(lcDst) Then
                    System.IO.File.Copy(lcSrc, lcDst, True)
                End If
            End If
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)
    End Sub

    '
    '   機能      : ファイル・フォルダの存在チェック
    '
    '   返り値    : 存在する(TRUE) / 存在しない(FALSE)
    '
    'pcPath     ：ファイル・フォルダのパス
    'piAttr     ：vbDirectoryの場合、フォルダを調べる
    Public Function gblExistFile(ByVal pcPath As String, Optional ByVal piAttr As FileAttribute = FileAttribute.Normal) As Boolean
        ' Any value that includes the Directory bit checks for a folder. The default, Normal,
        ' checks for a file.
        If (piAttr And FileAttribute.Directory) <> 0 Then
            gblExistFile = System.IO.Directory.Exists(pcPath)
        Else
            gblExistFile = System.IO.File.Exists(pcPath)
        End If
    End Function

    '
    '   機能      : パスからフォルダ名を取得
    '
    '   返り値    : フォルダ名(最後の区切り文字より前)
    '
    'pcPath     ：ファイル・フォルダのパス
    Public Function gcGetDirectoryName(ByVal pcPath As String) As String
        Dim llPos As Integer

        ' Both "\" and "/" end a folder name.
        llPos = Math.Max(InStrRev(pcPath, "\"), InStrRev(pcPath, "/"))
        If llPos = 0 Then
            gcGetDirectoryName = ""
        Else
            gcGetDirectoryName = Left$(pcPath, llPos - 1)
        End If
    End Function

    '
    '   機能      : 保存ファイル名の取得(保存ダイアログ)
    '
    '   返り値    : 選択されたファイルのパス　キャンセル時は""
    '
    'pcFilter           ：ファイルの種類
    'pcInitialDirectory ：初期フォルダ
    'pcInitialFileName  ：初期ファイル名
    Public Function gcGetSaveFilePath(ByVal pcFilter As String, ByVal pcInitialDirectory As String, ByVal pcInitialFileName As String) As String
        Dim oDialog As New SaveFileDialog

        gcGetSaveFilePath = ""

        oDialog.Filter = pcFilter
        oDialog.FilterIndex = 1
        oDialog.InitialDirectory = pcInitialDirectory
        oDialog.FileName = pcInitialFileName
        ' The user must confirm before choosing an existing file. Cancel leaves the empty string
        ' set above.
        oDialog.OverwritePrompt = True
        oDialog.Title = "名前を付けて保存"
        If oDialog.ShowDialog() = DialogResult.OK Then
            gcGetSaveFilePath = oDialog.FileName
        End If
    End Function

    '
    '   機能      : CSVファイルの読込(1行ずつ)
    '
    '   返り値    : TRUE/FALSE
    '
    'pcPath     ：入力ファイルパス
    'ptRowData  ：読み込んだ行と行数
    Function gblReadCSVFile(ByVal pcPath As String, ByRef ptRowData As tRowData) As Boolean
        Const FUNC_NAME As String = "gblReadCSVFile"

        gblFuncStack.StartFunc(MODULE_NAME, FUNC_NAME)

        gblReadCSVFile = False
        ' This is reset first so a caller sees zero rows whenever false is returned. cReadRow is
        ' left as it was on failure.
        ptRowData.iRowNum = 0

        If Not System.IO.File.Exists(pcPath) Then
            Call MsgBox("ファイルが見つかりません。" & vbCrLf & pcPath, vbCritical, "診療選択肢評価図描画システム")
        Else
            Try
                ' Every line is decoded as Shift_JIS. A read failure is shown to the user and
                ' reported as false rather than thrown.
                ptRowData.cReadRow = System.IO.File.ReadAllLines(pcPath, System.Text.Encoding.GetEncoding("Shift_JIS"))
                ptRowData.iRowNum = ptRowData.cReadRow.Length
                gblReadCSVFile = True
            Catch ex As Exception
                Call MsgBox("ファイルを読み込めませんでした。" & vbCrLf & ex.Message, vbCritical, "診療選択肢評価図描画システム")
            End Try
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)
    End Function


    ''' <summary>
    ''' 表示書式設定
    ''' </summary>
    ''' <param name="argV">任意数値</param>
    ''' <param name="FSIZE">出力可能桁数</param>
    ''' <param name="Num">小数点下桁数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function strform(ByRef argV As Double, ByRef FSIZE As Short, ByRef Num As Short) As String

        Dim fstr As String
        Dim Buff As String
        If Num = 0 Then
            fstr = "0"
        Else
            ' Num zeros after the point give a fixed number of decimals, and "#0" keeps at least
            ' one integer digit. Example: Num 2 builds "#0.00", so 3.14159 formats as "3.14"; Num
            ' 0 formats 2.6 as "3".
            fstr = "#0." & New String("0"c, Num)
        End If
        Buff = Format$(argV, fstr) ' 表示書式設定

        ' Text wider than FSIZE is replaced by FSIZE asterisks rather than cut. Example: 1234.5
        ' with Num 1 is "1234.5", six characters, so FSIZE 5 returns "*****".
        If Len(Buff) > FSIZE Then
            Buff = New String("*"c, FSIZE)
        End If
        strform = Buff
    End Function

    '
    '   機能      : データ読込
    '
    '   返り値    : TRUE/FALSE
    '
    'psPath     ：入力ファイルパス
    'ptData     ：tEditData　データクラス
    Function gblReadData(ByVal psPath As String, ByRef ptData As tEditData) As Boolean

        Dim lblRet As Boolean = False
        Dim llRowCnt As Long
        Dim llColCnt As Long
        Dim llRowPos As Long

        Dim lblRet2 As Boolean = False
        Dim lastLayer As Long

        Dim tFile As tRowData
        Dim lcWork() As String

        ReDim lcWork(0)

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name)


        ' The file must have exactly eight rows: a date, a findings row, a four-field heading row,
        ' then five rows of fourteen fields each.
        lblRet = gblReadCSVFile(psPath, tFile)

        If lblRet = True Then

            'データ数チェック　データ行数が8行であることを確認する

            If tFile.iRowNum <> 8 Then
                Call MsgBox("読み込むファイルの行数が正しくありません。" & vbCrLf & "ファイルを確認してください。", vbCritical, "診療選択肢評価図描画システム")
                GoTo ReadEnd

            End If

            llRowPos = 0

            ' Row 1 is stored whole without splitting. Only the first field of row 2 is used, and
            ' its field count is not checked.
            ptData.cHiduke = tFile.cReadRow(llRowPos)
            llRowPos = llRowPos + 1

            'ファイルの２行目を読み込んで分割
            Call mSplitData(tFile.cReadRow(1), lcWork, lastLayer)

            '所見をセット

            ptData.cShoken = lcWork(0)
            llRowPos = llRowPos + 1

            'ファイルの３行目を読み込んで分割
            Call mSplitData(tFile.cReadRow(llRowPos), lcWork, lastLayer)

            ' The message gives the 1-based row number, llRowPos + 1, which is 3 here.
            If lastLayer <> 4 Then
                Call MsgBox((llRowPos + 1) & "行目の項目数が正しくありません。" & vbCrLf & "ファイルを確認してください。", vbCritical, "診療選択肢評価図描画システム")

                GoTo ReadEnd

            End If

            '対象者　見出し
            For llRowCnt = 0 To 3
                ptData.tTaishoH.cName(llRowCnt) = lcWork(llRowCnt)
            Next

            llRowPos = llRowPos + 1
            '中項目リスト開始　行ごとに読込(繰り返し)
            For llRowCnt = 0 To 4
                ' Rows 4 to 8 fill entries 0 to 4 of tShikkanH and tShikkan. Each row needs
                ' fourteen fields: a name, a percentage, then four groups of three fields.
                Call mSplitData(tFile.cReadRow(llRowPos), lcWork, lastLayer)

                If lastLayer <> 14 Then
                    Call MsgBox((llRowPos + 1) & "行目の項目数が正しくありません。" & vbCrLf & "ファイルを確認してください。", vbCritical, "診療選択肢評価図描画システム")

                    GoTo ReadEnd

                End If

                '状態鑑見出し中項目(1項目目)
                ptData.tShikkanH.cName(llRowCnt) = lcWork(0)

                '状態鑑見出し中項目(2項目目)
                ptData.tShikkanH.dPerc(llRowCnt) = Val(lcWork(1))

                '状況評価
                For llColCnt = 0 To 3
                    ' Column 1 reads fields 5, 6 and 7. Like the percentage above, an empty or
                    ' non-numeric value reads as 0.
                    ptData.tShikkan(llRowCnt).iRieki(llColCnt) = Val(lcWork(3 + llColCnt * 3 - 1))
                    ' Group c occupies fields 2+3c, 3+3c and 4+3c. The last group, c = 3, reads
                    ' fields 11 to 13, which is why fourteen fields are required.
                    ptData.tShikkan(llRowCnt).iRiekiF(llColCnt) = Val(lcWork(3 + llColCnt * 3))
                    ptData.tShikkan(llRowCnt).cComment(llColCnt) = lcWork(3 + llColCnt * 3 + 1)

                Next
                '行カウントインクリメント
                llRowPos = llRowPos + 1
            Next

            ' The path is recorded and success is set only after all eight rows pass. Any failed
            ' check jumps past here, leaving the result false and ptData partly filled.
            ptData.cDataPath = psPath
            lblRet2 = True

        End If

ReadEnd:
        gblReadData = lblRet2

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod().Name)

    End Function

    '
    '   機能      : バイト数計算
    '
    '   返り値    : バイト数
    '
    'stTarget   ：対象文字列
    Function gGetLenB(ByVal stTarget As String) As Integer
        'バイト数を取得する
        gGetLenB = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget)
    End Function

    '
    '   機能      : フォルダ・ファイルのパス設定
    '
    '   返り値    : True ：パス設定　False : 初期表示
    '
    'pcPath     ：選択パス
    'pblIsFolder：フォルダ選択する場合、TRUE
    Function gblIsNotRoot(ByVal pcPath As String, ByVal pblIsFolder As Boolean) As Boolean
        Const FUNC_NAME As String = "gblIsNotRoot"

        Dim lcDir As String

        gblFuncStack.StartFunc(MODULE_NAME, FUNC_NAME)

        gblIsNotRoot = True

        If pblIsFolder Then

            lcDir = pcPath

        Else

            ' For a file, the check applies to the folder that holds it.
            lcDir = System.IO.Path.GetDirectoryName(pcPath)

        End If

        'ディレクトリ名が「C:\」のように選択された場合
        gblIsNotRoot = True
        ' Only a three-character path ending in ":\" counts as a drive root. Example:
        ' "D:\data.csv" as a file gives the folder "D:\" and returns false after the message;
        ' "D:\Work" as a folder returns true.
        If Len(lcDir) = 3 And Right$(lcDir, 2) = ":\" Then

            Call MsgBox("「C:\」等の、ドライブ直下のフォルダ・ファイルを" & vbCrLf & "選択することはできません。", vbExclamation, "診療選択肢評価図描画システム")
            gblIsNotRoot = False

        End If

        gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)

    End Function

    '
    '   機能      : カンマ区切りのデータをカンマ・ダブルクォーテーションを外してリスト化
    '
    'pcStr       : カンマ区切りの文字列
    'phcRet      : 分割結果の文字列に使われる配列
    'piColCnt    : データの数
    Private Sub mSplitData(ByVal pcStr As String, ByRef phcRet() As String, ByRef piColCnt As Long)

        Const FUNC_NAME As String = "mSplitData"

        Dim lcCh As String
        Dim lcTmp As String
        Dim llPos As Long
        Dim llCnt As Long

        gblFuncStack.StartFunc(MODULE_NAME, FUNC_NAME)

        piColCnt = 0
        lcTmp = ""

        ' The string is walked one character at a time. A comma ends a field only when an even
        ' number of double quotes has been seen, so commas inside a quoted value stay in the text.
        For llPos = 1 To Len(pcStr)
            lcCh = Mid$(pcStr, llPos, 1)

            Select Case (lcCh)
                '1文字ずつ取り出しループ
                '1文字がカンマだったら取得→クリアする

                Case ","
                    If llCnt Mod 2 = 0 Then
                        ' The array is resized to the current field count each time, so after a
                        ' non-empty line its length equals piColCnt. An empty line leaves the
                        ' array unchanged and piColCnt zero.
                        ReDim Preserve phcRet(CInt(piColCnt))
                        ' Quotes are removed only once the field is complete, so they still count
                        ' toward the even/odd check. Example: "x,y",z gives two fields, x,y and z.
                        phcRet(piColCnt) = Replace(lcTmp, """", "")
                        piColCnt = piColCnt + 1
                        lcTmp = ""
                    Else
                        lcTmp = lcTmp & lcCh
                    End If

                    '1文字がダブルクォーテーションの場合カウント判断
                    '　　　奇数 : したまま
                    '　　　偶数 : 確定

                Case """"
                    llCnt = llCnt + 1
                    lcTmp = lcTmp & lcCh

                Case Else
                    lcTmp = lcTmp & lcCh

            End Select

        Next
        ' A trailing comma ends with an empty last field: "a,b," gives 3 fields, as "a,,b" does.
        If lcTmp <> "" Or Right$(pcStr, 1) = "," Then
            ReDim Preserve phcRet(CInt(piColCnt))
            phcRet(piColCnt) = Replace(lcTmp, """", "")
            piColCnt = piColCnt + 1
        End If

        lcTmp = ""

        gblFuncStack.ExitFunc(MODULE_NAME, FUNC_NAME)

    End Sub

    '
    '   機能      : 小数点下1位を四捨五入
    '
    '   返り値    :四捨五入した値
    '
    'X    : 入力値
    'R    : 四捨五入する桁
    'Ret  : 四捨五入した値
    Public Function AROUND(ByRef X As Single, ByRef R As Single) As Single

        Dim Y As Single
        Dim Z As Single
        Dim W As Single
        Dim V As Single

        AROUND = 0

        ' R is a scale: the result is rounded half up to a multiple of 1/R, so R = 10 keeps one
        ' decimal. When R is zero or negative, the result stays 0.
        If R > 0 Then
            Y = CDec(R)
            Z = CDec(R * 1000)
            W = CDec(X)
            ' The first pass adds 0.1 and truncates at 1/(R*1000), which absorbs Single rounding
            ' error before the real rounding. Example: X 2.35, R 10 gives V 23500.1 and W 2.35;
            ' then 23.5 + 0.5 gives 24, so the result is 2.4.
            V = W * Z + 0.1

            W = Int(CDbl(V)) / Z
            V = W * Y + 0.5
            W = Int(CDbl(V)) / Y
            AROUND = W
        End If
    End Function

    '
    '   機能      : 列数をAlphabetに変換
    '
    '   返り値    : 列名(A - Z - AA -...)
    '
    'plCol  : 列数
    Public Function gcColNum2Txt(ByVal plCol As Long) As String
        ' The column number is added to the character code of "A", so 0 returns A and 25 returns
        ' Z.
        gcColNum2Txt = Chr(65 + plCol)
    End Function

    '
    '   機能      : 数値入力キーのチェック
    '
    '   返り値    : 入力可能なキーの場合そのキーコード、それ以外は0
    '
    'piKeyAscii  : 入力されたキーコード
    Public Function giNumkeyPress(ByRef piKeyAscii As Short) As Short
        ' Codes up to 32, such as backspace, Enter and space, pass through so editing keys still
        ' work. A result of 0 tells the caller to discard the key.
        If piKeyAscii <= 32 Then
            giNumkeyPress = piKeyAscii
        ElseIf InStr("0123456789.-", Chr(piKeyAscii)) > 0 Then
            giNumkeyPress = piKeyAscii
        Else
            giNumkeyPress = 0
        End If
    End Function

    '
    '   機能      : 入力値の範囲チェック
    '
    '   返り値    : チェック結果 1; 最小値設定　2;最大値設定
    '
    '   機能説明  : 入力された値が入力可能範囲かどうかをチェック
    '               入力可能範囲外の場合、最大・最小値に丸める
    'poText  : 入力セル(Tagに 整数桁数,小数桁数,最小値,最大値 を設定)
    Function giCheckValRange(ByRef poText As Object) As Short
        Dim llRet As Short = 0           '返り値の宣言
        Dim slDigit As Short             '数値の整数部分の桁数
        Dim slDcmlP As Short             '数値の小数部分の桁数
        Dim lcTag As String
        Dim lcBuf As String
        Dim lcBuf2 As String
        Dim olNumb As Short
        Dim ldNum As Double              '入力値がはいる変数
        Dim ldMin As Double              '最小値がはいる変数
        Dim ldMax As Double              '最大値がはいる変数

        ' The Tag holds four comma-separated values: integer digits, decimal digits, minimum and
        ' maximum. gcMidDelim reads them by position.
        lcTag = poText.Tag

        olNumb = 3 : ldMin = gcMidDelim(lcTag, olNumb)
        olNumb = 4 : ldMax = gcMidDelim(lcTag, olNumb)

        With poText
            lcBuf = .text
            ' The cleaned text goes to lcBuf2. The control's text is written back unchanged.
            lcBuf2 = gcChgVal(lcBuf)
            .text = lcBuf

            ldNum = lcBuf2

            olNumb = 1 : slDigit = CShort(gcMidDelim(lcTag, olNumb))
            olNumb = 2 : slDcmlP = CShort(gcMidDelim(lcTag, olNumb))
            ' olNumb is reused as the display width: integer digits plus decimal digits plus one
            ' for the point.
            olNumb = slDigit + slDcmlP + 1
            ' Rounds to slDcmlP decimals before the range test, so the bounds are compared against
            ' the rounded value. The width leaves room for every digit typed, so that a value past
            ' the maximum is rounded too and not turned into asterisks.
            ldNum = strform(ldNum, CShort(Len(lcBuf2) + olNumb), slDcmlP)

            ' Returns 0 when the rounded value is in range, 1 when it is raised to the minimum,
            ' and 2 when it is lowered to the maximum. Example: Tag "3,1,0,100" and text 123.45
            ' round to 123.5, clamp to 100 with result 2, and display as 100.0.
            If ldNum < ldMin Then
                ldNum = ldMin
                llRet = 1
            End If

            If ldNum > ldMax Then
                ldNum = ldMax
                llRet = 2
            End If

            .text = strform(ldNum, olNumb, slDcmlP)

        End With

        giCheckValRange = llRet
    End Function

    '
    '   機能      : 入力された値が数字であるかをチェック
    '
    'pcInput  : 入力された値
    Public Function gcChgVal(ByRef pcInput As String) As String
        Dim lcVal As String
        Dim lcWk As String
        Dim llPosi As Integer
        Dim llMnus As Integer
        Dim llPlus As Integer
        Dim llDcmlP As Integer
        Dim lcTmp As String

        llMnus = 0
        llDcmlP = 0
        lcVal = ""
        lcWk = Trim(pcInput)
        ' InStr finds only the first occurrence of a sign. A sign after the first character
        ' therefore makes the whole result "0", as in "1-2", while a second sign after a leading
        ' one is caught in the loop.
        If InStr(lcWk, "-") > 1 Or InStr(lcWk, "+") > 1 Then
            gcChgVal = "0"
        Else
            ' Keeps the longest valid numeric prefix. Scanning stops at the first other character,
            ' a second point, a second minus or plus, or a sign after a point. Example: "-12.5kg"
            ' gives "-12.5", and "-1-2" gives "-1".
            For llPosi = 1 To Len(lcWk)
                lcTmp = Mid$(lcWk, llPosi, 1)
                If InStr("0123456789.-+", lcTmp) = 0 Then
                    Exit For
                End If
                If lcTmp = "-" Then
                    If llDcmlP > 0 Then
                        Exit For
                    Else
                        llMnus = llMnus + 1
                        If llMnus > 1 Then
                            Exit For
                        End If
                    End If
                End If
                If lcTmp = "+" Then
                    If llDcmlP > 0 Then
                        Exit For
                    Else
                        llPlus = llPlus + 1
                        If llPlus > 1 Then
                            Exit For
                        End If
                    End If
                End If
                If lcTmp = "." Then
                    llDcmlP = llDcmlP + 1
                    If llDcmlP > 1 Then
                        Exit For
                    End If
                End If
                lcVal = lcVal & lcTmp
            Next

            ' These prefixes contain no digit, so they become "0" before the caller converts the
            ' text to a number.
            If lcVal = "-" Or _
               lcVal = "+" Or _
               lcVal = "." Or _
               lcVal = "" Or _
               lcVal = "-." Then
                lcVal = "0"
            End If

            gcChgVal = lcVal
        End If

    End Function

    '
    '   機能      : 区切り文字列の任意の文字を返す
    '
    'pcArg  : 区切りをカンマ(,)とした文字列から任意の一つを返す
    '         ※ただしダブルクォート(")はあらかじめ除去されているものとする。

    'piNum  : 取得したい文字列の1からの順序
    Public Function gcMidDelim(ByRef pcArg As String, ByRef piNum As Short) As String
        Dim llPstr As Short
        Dim llPend As Short
        Dim llPnum As Short

        llPnum = 0
        llPstr = 1
        ' Each pass finds the next comma and counts the field it closes. When no comma remains,
        ' the end of the string closes the last field. Example: "3,1,0,100" with piNum 2 starts
        ' the second field at position 3, stops at the comma in position 4 and returns "1".
        Do While (True)
            llPend = CShort(InStr(llPstr, pcArg, ","))
            llPnum = llPnum + 1
            If llPend = 0 Then
                llPend = CShort(Len(pcArg) + 1)
                Exit Do
            Else
                If llPnum = piNum Then
                    Exit Do
                Else
                    llPstr = llPend + 1
                End If
            End If
        Loop

        ' When piNum is zero, negative or past the last field, the count never matches and the
        ' result is empty.
        If llPnum = piNum Then
            gcMidDelim = Mid$(pcArg, llPstr, CShort(llPend - llPstr))
        Else
            gcMidDelim = ""
        End If
    End Function

End Module

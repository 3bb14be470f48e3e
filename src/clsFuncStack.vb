' Records a short trace of start and exit entries for functions in a fixed ring of slots, and
' shows it newest first when an error is reported. StartFunc and ExitFunc write at the shared
' position and then advance it. DispError builds the message, and PopupDialog lists the trace and
' then clears it.
Option Strict Off
Option Explicit On
Public Class clsFuncStack
	
	Const STACK_SIZE As Short = 10
	
	''' <summary>
	''' Holds 11 entries, indices 0 to STACK_SIZE, used as a ring once the position wraps.
	''' </summary>
	Dim PVTFuncName(STACK_SIZE) As String
	Dim PVTStackPos As Short
	Dim PVTCircleFlag As Boolean
	
	Public Sub ExitFunc(ByVal pcModName As String, ByRef pcFuncName As String, Optional ByVal pblIsEvent As Boolean = False)
		' Event entries get no indent; other entries are indented by two spaces.
		PVTFuncName(PVTStackPos) = CStr(IIf(pblIsEvent, "", "  ")) & Trim(pcModName) & "." & Trim(pcFuncName) & " Exit "
		AddFuncToStack()
	End Sub
	
	Public Sub StartFunc(ByVal pcModName As String, ByRef pcFuncName As String, Optional ByVal pblIsEvent As Boolean = False)
		PVTFuncName(PVTStackPos) = CStr(IIf(pblIsEvent, "", "  ")) & Trim(pcModName) & "." & Trim(pcFuncName) & " Start "
		AddFuncToStack()
	End Sub
	Public Sub DispError(Optional ByVal strMes As String = "", Optional ByVal pblDispErrCont As Boolean = True)
		
		Dim strWork As String
		
		'エラーメッセージ表示用にバッファ作成
		If strMes = "" Then
			strWork = "診療選択肢評価図描画システムでエラーが発生しました。" & vbNewLine
		Else
			strWork = strMes & vbNewLine
		End If
		
		If pblDispErrCont Then
			strWork = strWork & "エラー番号：" & Err.Number & vbNewLine & "エラー内容：" & Err.Description & Chr(13)
		End If
		
		PopupDialog(strWork)
	End Sub
	
	Private Sub Class_Initialize()
		PVTStackPos = 0
		PVTCircleFlag = False
	End Sub
	
	Public Sub New()
		MyBase.New()
		Class_Initialize()
	End Sub
	
	Private Sub PopupDialog(ByRef errorMes As String)
		Const ERR_PUB_TITLE As String = "診療選択肢評価図描画システム"
		Dim maxDepth As Short
		Dim i As Short
		Dim buf As String
		
		buf = ""
		'To    Array  Pos Order
		If PVTCircleFlag = True Then
			' Reads all 11 slots backward from the newest, wrapping from 0 to STACK_SIZE; with
			' position 2 it reads 1, 0, 10, 9 and so on down to 2.
			i = PVTStackPos - 1
			For maxDepth = STACK_SIZE To 0 Step -1
				If i < 0 Then
					i = STACK_SIZE
				End If
				buf = buf & PVTFuncName(i) & vbNewLine
				i = i - 1
			Next 
		Else 
			For i = PVTStackPos - 1 To 0 Step -1
				buf = buf & PVTFuncName(i) & vbNewLine
			Next 
		End If
		MsgBox(errorMes & vbNewLine & buf, MsgBoxStyle.Critical, ERR_PUB_TITLE)
		
		'FuncStack の初期化
		For i = 0 To STACK_SIZE
			'ブランクにいったんする
			PVTFuncName(i) = " "
		Next 
		' Each shown error leaves the next trace starting empty.
		PVTStackPos = 0
		PVTCircleFlag = False
	End Sub
	
	Private Sub AddFuncToStack()
		PVTStackPos = PVTStackPos + 1
		' Past the last index the position returns to 0, and the flag marks that every slot now
		' holds an entry.
		If PVTStackPos > STACK_SIZE Then
			PVTStackPos = 0
			'開始位置に戻る
			PVTCircleFlag = True
		End If
	End Sub
End Class

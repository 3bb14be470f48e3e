' Edits the per-item percentage and name boxes on the edit form and keeps the graph spreadsheet in
' step with them. When a percentage box loses focus, its value is capped so that it plus the
' earlier items' stored percentages stays at or below 1, and the matching graph column is resized.
' Name boxes store their text by the index held in their Tag and redraw, with Enter doing the same
' as leaving. Most handlers create gblFuncStack if needed, bracket their work with StartFunc and
' ExitFunc, and send errors to DispError.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmEdit
	Inherits System.Windows.Forms.Form
	
	Private Const MODULE_NAME As String = "FrmEdit"
	
	Private Sub TxtBoxShindan_LeaveEvent(ByVal sender As Object, ByVal e As EventArgs)
		Dim lIndex As Long '添え字
		Dim cWork As String
		
		Dim dAllPercent As Double
		Dim lWidth As Long
		Dim lWideColum As Long
		Dim i As Long
		
		If gblFuncStack Is Nothing Then
			gblFuncStack = New clsFuncStack
		End If
		
		On Error GoTo vberrhandle

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		
		Call mGetShindanIndex(sender, lIndex)
		
		Call giCheckValRange(sender)
		
		cWork = gcChgVal(CStr(sender.Text))

		dAllPercent = 0
		
		' Only items before lIndex are summed, so later items never limit this one.
		For i = 0 To lIndex - 1
			dAllPercent = dAllPercent + PVT_DATA.tShikkanH.dPerc(i)
		Next 
		
		' Example: earlier items total 0.7 and 0.5 is typed, giving 1.2, so the text is replaced
		' by strform of 0.3.
		If dAllPercent + Val(cWork) > 1 Then
			cWork = strform(1 - dAllPercent, 4, 2)
		End If
		
		sender.Text = cWork
		
		' Column width scales with the fraction, so a value of 1 maps to PVT_SHIKKAN_KETA times
		' PVT_MEMORI_WIDTH.
		lWidth = Val(cWork) * PVT_SHIKKAN_KETA * PVT_MEMORI_WIDTH
		
		'何故か前の項目がmin幅に張り付いた場合、コントロールからの
		'セット項目幅に強制調整できないので
		'前までの合計値を求め、今回セット分の幅を越えてしまう場合
		'今回セット分より前までの項目で調整することにする
		lWideColum = 0
		For i = 0 To lIndex - 1
			lWideColum = lWideColum + FpSpdGraph1_Sheet1.GetColumnWidth(i)
		Next 
		
		' Example: if earlier columns already take 90 units of PVT_MEMORI_WIDTH and this one asks
		' for 20, it is cut to 10 units.
		If lWideColum + lWidth > (100 * PVT_MEMORI_WIDTH) Then
			lWidth = (100 * PVT_MEMORI_WIDTH) - lWideColum
		End If
		FpSpdGraph1_Sheet1.SetColumnWidth(lIndex, lWidth)
		' Runs after SetColumnWidth so that the width-change handler sees the new width.
		Call FpSpdGraph_ColumnWidthChangedEvent(lIndex)
		
		gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		Exit Sub
vberrhandle: 
        gblFuncStack.DispError("", True)
		
		
	End Sub
	
	Private Sub TxtBoxShindan_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) 
		Dim KeyAscii As Short
		
		KeyAscii = Asc(eventArgs.KeyChar)
		
		If gblFuncStack Is Nothing Then
			gblFuncStack = New clsFuncStack
		End If
		
		On Error GoTo vberrhandle

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		'数字キーのみ
		If giNumkeyPress(KeyAscii) = 0 Then
			' A zero result from giNumkeyPress rejects the key, and the zeroed key is then marked
			' handled below so it is dropped.
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		Exit Sub
vberrhandle: 
        gblFuncStack.DispError("", True)
    End Sub

    Private Sub TxtBoxShikkanName_KeyDownEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) 
        Dim KeyCode As Short

        KeyCode = e.KeyCode

        If gblFuncStack Is Nothing Then
            gblFuncStack = New clsFuncStack
        End If

        On Error GoTo vberrhandle

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)

        ' Enter commits the name exactly as leaving the box would.
        If KeyCode = System.Windows.Forms.Keys.Return Then
            Call TxtBoxShikkanName_LeaveEvent(sender, New System.EventArgs)
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
        Exit Sub
vberrhandle:
        gblFuncStack.DispError("", True)
	End Sub
	
	Private Sub TxtBoxShikkanName_LeaveEvent(ByVal sender As Object, ByVal e As EventArgs)
		Dim lIndex As Long '添え字
		
		If gblFuncStack Is Nothing Then
			gblFuncStack = New clsFuncStack
		End If
		
		On Error GoTo vberrhandle

        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		
		' The first delimited field of the box's Tag gives the name's array index.
		lIndex = Val(gcMidDelim(sender.Tag, 1))
		PVT_DATA.tShikkanH.cName(lIndex) = sender.Text
		
		Call mRedrawShikkan()

        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		Exit Sub
vberrhandle: 
        gblFuncStack.DispError("", True)
	End Sub
	
	Private Sub TxtBoxShikkanName_KeyPressEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) 
		If gblFuncStack Is Nothing Then
			gblFuncStack = New clsFuncStack
		End If
		
		On Error GoTo vberrhandle

        ' No key filtering is done here; the handler only records entry and exit.
        gblFuncStack.StartFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)


        gblFuncStack.ExitFunc(MODULE_NAME, System.Reflection.MethodBase.GetCurrentMethod.Name, True)
		Exit Sub
vberrhandle: 
        gblFuncStack.DispError("", True)
	End Sub


    Private Sub CmdBtnCopyForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBtnCopyForm.Click
        ' Unlike the other handlers, this one skips func-stack tracing and error handling.
        Call gCopyDataFile()
    End Sub
End Class

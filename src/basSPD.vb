' Applies one shared FarPoint Spread skin to every FpSpread found anywhere in a container's
' control tree, and sets spread cursors. spdInitFor5_0J builds the skin on its first call through
' goGetSpreadSkin5_0J and keeps it in gSkin. It then walks the child controls recursively and
' passes each FpSpread to spdInitFor5_0JSub1, which assigns the skin and points the first sheet's
' header, footer and corner styles at the named styles inside that skin. gInitSkin clears the
' cache, so the next init call builds a new skin object. setSPDDefaultCursor works on its own,
' apart from the skin path.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Module basSPD

#Region "定数定義"
    ''' <summary>
    ''' Passed with each routine's own name to gblFuncStack.StartFunc and ExitFunc, which bracket
    ''' each routine body in this module.
    ''' </summary>
    Private Const MODULE_NAME As String = "basSPD"
#End Region

#Region "GLOBAL変数宣言"
    ''' <summary>
    ''' Stays Nothing until the first spdInitFor5_0J call. After that, every spread initialised here
    ''' receives this one object, and that is what spdInitFor5_0JSub1 compares against to skip
    ''' spreads that already have it.
    ''' </summary>
    Private gSkin As SpreadSkin
#End Region

    ''' <summary>
    ''' スキン設定関数初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub gInitSkin()

        ' With the cache cleared, the next spdInitFor5_0J call builds a new SpreadSkin instead of
        ' reusing the old one.
        gSkin = Nothing

    End Sub

    ''' <summary>
    ''' spreadのデフォルトカーソル設定関数
    ''' </summary>
    ''' <param name="poSpd">処理を行うSpreadのインスタンス(参照渡し)</param>
    ''' <remarks></remarks>
    Public Sub setSPDDefaultCursor(ByRef poSpd As FarPoint.Win.Spread.FpSpread)
        ' Both the normal and the column-resize cursor become the default arrow, so hovering over
        ' a column border shows no resize cursor.
        poSpd.SetCursor(FarPoint.Win.Spread.CursorType.Normal, Cursors.Default)
        poSpd.SetCursor(FarPoint.Win.Spread.CursorType.ColumnResize, Cursors.Default)

        ' These checks make sure sheet 0 and row-header column 0 exist before locking its resize.
        ' A spread with no sheets or no row-header columns gets only the cursor changes.
        If poSpd.Sheets.Count > 0 Then
            If poSpd.Sheets(0).RowHeader.ColumnCount > 0 Then
                poSpd.Sheets(0).RowHeader.Columns(0).Resizable = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' スプレッド初期化関数5.0用
    ''' </summary>
    ''' <param name="poContainer">処理を行うスプレッドを所有しているコンテナのインスタンス</param>
    ''' <param name="pcFormName">処理を行うフォーム名称</param>
    ''' <remarks></remarks>
    Public Sub spdInitFor5_0J(ByRef poContainer As Control, ByVal pcFormName As String)
        Const cFUNCTION_NAME As String = "spdInitFor5_0J"

        Dim trg As Control

        ' The False argument here matches the one passed to ExitFunc at the end of the routine.
        gblFuncStack.StartFunc(MODULE_NAME, cFUNCTION_NAME, False)

        'スキン設定
        If gSkin Is Nothing Then
            ' The skin is built once and then reused for every container, until gInitSkin clears
            ' it.
            gSkin = goGetSpreadSkin5_0J()
        End If

        ' The search is depth-first. For example, a form holding a Panel that holds an FpSpread:
        ' the form's loop sees the Panel, finds it has children, recurses, and finds the spread
        ' there. A spread's own child controls are not searched, and pcFormName is only passed
        ' down.
        For Each trg In poContainer.Controls
            If TypeOf trg Is FarPoint.Win.Spread.FpSpread Then
                spdInitFor5_0JSub1(CType(trg, FarPoint.Win.Spread.FpSpread))
            Else
                ' Controls with a Nothing or empty Controls collection end this branch without
                ' recursing.
                If trg.Controls IsNot Nothing Then
                    If trg.Controls.Count > 0 Then
                        Call spdInitFor5_0J(trg, pcFormName)
                    End If
                End If
            End If
        Next

        gblFuncStack.ExitFunc(MODULE_NAME, cFUNCTION_NAME, False)

    End Sub

    ''' <summary>
    ''' スプレッド初期化関数5_0.5J
    ''' </summary>
    ''' <param name="poSpd"></param>
    ''' <remarks></remarks>
    Private Sub spdInitFor5_0JSub1(ByRef poSpd As FarPoint.Win.Spread.FpSpread)
        Const cFUNCTION_NAME As String = "spdInitFor5_0JSub1"

        gblFuncStack.StartFunc(MODULE_NAME, cFUNCTION_NAME, False)

        ' When Skin.Equals reports the spread already has the cached skin, the whole restyle is
        ' skipped. Calling the init again on the same form therefore changes nothing.
        If Not poSpd.Skin.Equals(gSkin) Then

            poSpd.Skin = gSkin

            'フォーカスインジケータをデフォルトに設定
            Dim oFI As New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer
            ' Each spread gets its own new renderer instance, not one shared with the skin.
            poSpd.FocusRenderer = oFI

            'Note?の軌跡色を赤にする
            If poSpd.Sheets.Count > 0 Then
                ' Only the first sheet is restyled. Any other sheets keep their existing header
                ' and corner styles.
                With poSpd.Sheets(0)
                    '列フッタの値
                    .ColumnFooter.DefaultStyle.NoteIndicatorColor = Color.Red
                    ' These Parent names are the same names given to the NamedStyle objects built
                    ' in goGetSpreadSkin5_0J. The footer takes the header style because the skin
                    ' assigns one style object to both the column header and the column footer.
                    .ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
                    .ColumnFooterSheetCornerStyle.NoteIndicatorColor = Color.Red
                    .ColumnFooterSheetCornerStyle.Parent = "CornerDefault"

                    .ColumnHeader.DefaultStyle.NoteIndicatorColor = Color.Red
                    .ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
                    .RowHeader.DefaultStyle.NoteIndicatorColor = Color.Red
                    .RowHeader.DefaultStyle.Parent = "RowHeaderDefault"

                    .SheetCornerStyle.NoteIndicatorColor = Color.Red
                    .SheetCornerStyle.Parent = "CornerDefault"
                End With
            End If
        End If

        gblFuncStack.ExitFunc(MODULE_NAME, cFUNCTION_NAME, False)

    End Sub

    ''' <summary>
    ''' Spreadのスキン設定を取得する関数
    ''' </summary>
    ''' <returns>スキン設定</returns>
    ''' <remarks></remarks>
    Private Function goGetSpreadSkin5_0J() As SpreadSkin
        Const cFUNCTION_NAME As String = "goGetSpreadSkin5_0J"

        gblFuncStack.StartFunc(MODULE_NAME, cFUNCTION_NAME, False)

        'フォーカスインジケータをデフォルトに設定する
        Dim customFocusIndicatorRenderer1 As DefaultFocusIndicatorRenderer =
        New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer

        ' skin objects
        Dim customSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin

        ' Builds four named styles (header, corner, data area, row header), each with its own
        ' renderer. Headers and corners use SystemColors.Control, and the data area uses the
        ' Window colors, so the look follows the Windows color scheme.
        Dim headerNamedStyle As New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim headerCellType1 As CellType.ColumnHeaderRenderer = New CellType.ColumnHeaderRenderer

        Dim cornerNamedStyle As New FarPoint.Win.Spread.NamedStyle("CornerDefault")
        Dim cornerCellType1 As CellType.CornerRenderer = New CellType.CornerRenderer

        Dim dataAreaNamedStyle As New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim dataAreaCellType As GeneralCellType = New CellType.GeneralCellType

        Dim rowHeaderNamedStyle As New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim rowHeaderCellType2 As CellType.RowHeaderRenderer = New CellType.RowHeaderRenderer

        Dim scrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer =
            New FarPoint.Win.Spread.EnhancedScrollBarRenderer

        'Column Header Start
        headerNamedStyle.BackColor = System.Drawing.SystemColors.Control
        headerNamedStyle.ForeColor = System.Drawing.SystemColors.ControlText
        headerNamedStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        headerNamedStyle.NoteIndicatorColor = Color.Red
        ' The header renderer gets an empty name and no text rotation. The row-header renderer is
        ' set up the same way below.
        headerCellType1.Name = ""
        headerCellType1.TextRotationAngle = 0
        headerNamedStyle.Renderer = headerCellType1
        headerNamedStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ' One style object is used for both footer and header, so any change to headerNamedStyle
        ' affects both.
        customSkin1.ColumnFooterDefaultStyle = headerNamedStyle
        customSkin1.ColumnHeaderDefaultStyle = headerNamedStyle

        'CornerHeader Start
        cornerNamedStyle.BackColor = System.Drawing.SystemColors.Control
        cornerNamedStyle.ForeColor = System.Drawing.SystemColors.ControlText
        cornerNamedStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        cornerNamedStyle.NoteIndicatorColor = Color.Red
        cornerNamedStyle.Renderer = cornerCellType1
        cornerNamedStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        customSkin1.CornerDefaultStyle = cornerNamedStyle

        'DataArea Start
        dataAreaNamedStyle.BackColor = System.Drawing.SystemColors.Window
        ' The same GeneralCellType instance serves as both the editor cell type and the renderer
        ' for the data area.
        dataAreaNamedStyle.CellType = dataAreaCellType
        dataAreaNamedStyle.ForeColor = System.Drawing.SystemColors.WindowText
        dataAreaNamedStyle.NoteIndicatorColor = Color.Red

        dataAreaNamedStyle.Renderer = dataAreaCellType
        customSkin1.DefaultStyle = dataAreaNamedStyle
        customSkin1.FocusRenderer = customFocusIndicatorRenderer1
        customSkin1.Name = "CustomSkin1"

        rowHeaderNamedStyle.BackColor = System.Drawing.SystemColors.Control
        rowHeaderNamedStyle.ForeColor = System.Drawing.SystemColors.ControlText
        rowHeaderNamedStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        rowHeaderNamedStyle.NoteIndicatorColor = Color.Red
        rowHeaderCellType2.Name = ""
        rowHeaderCellType2.TextRotationAngle = 0
        rowHeaderNamedStyle.Renderer = rowHeaderCellType2
        rowHeaderNamedStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        customSkin1.RowHeaderDefaultStyle = rowHeaderNamedStyle

        customSkin1.ScrollBarRenderer = scrollBarRenderer1

        ' The skin also gets a new default selection renderer, next to the enhanced scroll-bar
        ' renderer set just above.
        Dim customSelectionRenderer As DefaultSelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        customSkin1.SelectionRenderer = customSelectionRenderer

        gblFuncStack.ExitFunc(MODULE_NAME, cFUNCTION_NAME, False)

        ' A new skin is built on every call. Caching it is left to spdInitFor5_0J, through gSkin.
        Return customSkin1

    End Function

End Module

Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim LineBorder3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim LineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame, 1, False, False, True, False)
        Dim LineBorder5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder5 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder6 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder7 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder8 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.Dotted), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.None))
        Me.Label01 = New System.Windows.Forms.Label
        Me.CmdBtnEnd = New System.Windows.Forms.Button
        Me.CmdBtnSave = New System.Windows.Forms.Button
        Me.CmdBtnPrint = New System.Windows.Forms.Button
        Me.CmdBtnCancel = New System.Windows.Forms.Button
        Me.FpSpdGraph1 = New FarPoint.Win.Spread.FpSpread
        Me.FpSpdGraph1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label02 = New System.Windows.Forms.Label
        Me.TxtBoxKakuritsuA = New System.Windows.Forms.TextBox
        Me.TxtBoxKakuritsuB = New System.Windows.Forms.TextBox
        Me.TxtBoxKakuritsuC = New System.Windows.Forms.TextBox
        Me.TxtBoxKakuritsuD = New System.Windows.Forms.TextBox
        Me.TxtBoxKakuritsuE = New System.Windows.Forms.TextBox
        Me.Label03 = New System.Windows.Forms.Label
        Me.Label04 = New System.Windows.Forms.Label
        Me.Label05 = New System.Windows.Forms.Label
        Me.Label06 = New System.Windows.Forms.Label
        Me.Label07 = New System.Windows.Forms.Label
        Me.lblTaisyo1Sa = New System.Windows.Forms.Label
        Me.lblTaisyo2Sa = New System.Windows.Forms.Label
        Me.lblTaisyo3Sa = New System.Windows.Forms.Label
        Me.lblTaisyo4Sa = New System.Windows.Forms.Label
        Me.TxtBoxTaisyo1ARieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1BRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1CRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1DRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1ERieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1EFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1DFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1CFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1BFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo1AFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2ERieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2DRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2CRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2BRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2ARieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2EFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2DFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2CFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2BFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo2AFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3ERieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3DRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3CRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3BRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3ARieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3EFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3DFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3CFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3BFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo3AFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4ERieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4DRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4CRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4BRieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4ARieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4EFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4DFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4CFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4BFurieki = New System.Windows.Forms.TextBox
        Me.TxtBoxTaisyo4AFurieki = New System.Windows.Forms.TextBox
        Me.lblTaisyo1Rieki = New System.Windows.Forms.Label
        Me.lblTaisyo1Furieki = New System.Windows.Forms.Label
        Me.lblTaisyo2Furieki = New System.Windows.Forms.Label
        Me.lblTaisyo2Rieki = New System.Windows.Forms.Label
        Me.lblTaisyo3Furieki = New System.Windows.Forms.Label
        Me.lblTaisyo3Rieki = New System.Windows.Forms.Label
        Me.lblTaisyo4Furieki = New System.Windows.Forms.Label
        Me.lblTaisyo4Rieki = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblB = New System.Windows.Forms.Label
        Me.lblC = New System.Windows.Forms.Label
        Me.lblD = New System.Windows.Forms.Label
        Me.TxtBoxShikkanNameA = New System.Windows.Forms.TextBox
        Me.TxtBoxShikkanNameB = New System.Windows.Forms.TextBox
        Me.TxtBoxShikkanNameC = New System.Windows.Forms.TextBox
        Me.TxtBoxShikkanNameD = New System.Windows.Forms.TextBox
        Me.TxtBoxShikkanNameE = New System.Windows.Forms.TextBox
        Me.lblE = New System.Windows.Forms.Label
        Me.picVMemoriL = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtComment1E = New System.Windows.Forms.TextBox
        Me.txtComment1D = New System.Windows.Forms.TextBox
        Me.txtComment1C = New System.Windows.Forms.TextBox
        Me.txtComment1B = New System.Windows.Forms.TextBox
        Me.txtComment1A = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtShoken = New System.Windows.Forms.TextBox
        Me.txtTaisho1 = New System.Windows.Forms.TextBox
        Me.txtTaisho2 = New System.Windows.Forms.TextBox
        Me.txtTaisho3 = New System.Windows.Forms.TextBox
        Me.txtTaisho4 = New System.Windows.Forms.TextBox
        Me.pnlShikkanName = New System.Windows.Forms.Panel
        Me.pnlSpd = New System.Windows.Forms.Panel
        Me.picVMemoriS = New System.Windows.Forms.PictureBox
        Me.pnlShindanPerc = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.pnlTaisho1 = New System.Windows.Forms.Panel
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.pnlTaisho2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.pnlTaisho4 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.pnlTaisho3 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.pnlComment1 = New System.Windows.Forms.Panel
        Me.pnlComment2 = New System.Windows.Forms.Panel
        Me.txtComment2A = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtComment2B = New System.Windows.Forms.TextBox
        Me.txtComment2C = New System.Windows.Forms.TextBox
        Me.txtComment2D = New System.Windows.Forms.TextBox
        Me.txtComment2E = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.pnlComment3 = New System.Windows.Forms.Panel
        Me.txtComment3A = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtComment3B = New System.Windows.Forms.TextBox
        Me.txtComment3C = New System.Windows.Forms.TextBox
        Me.txtComment3D = New System.Windows.Forms.TextBox
        Me.txtComment3E = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.pnlComment4 = New System.Windows.Forms.Panel
        Me.txtComment4A = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtComment4B = New System.Windows.Forms.TextBox
        Me.txtComment4C = New System.Windows.Forms.TextBox
        Me.txtComment4D = New System.Windows.Forms.TextBox
        Me.txtComment4E = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.CmdBtnCopyForm = New System.Windows.Forms.Button
        Me.picHMemoriS = New System.Windows.Forms.PictureBox
        Me.picHMemoriL = New System.Windows.Forms.PictureBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlButton = New System.Windows.Forms.Panel
        CType(Me.FpSpdGraph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpdGraph1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVMemoriL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShikkanName.SuspendLayout()
        Me.pnlSpd.SuspendLayout()
        CType(Me.picVMemoriS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlShindanPerc.SuspendLayout()
        Me.pnlTaisho1.SuspendLayout()
        Me.pnlTaisho2.SuspendLayout()
        Me.pnlTaisho4.SuspendLayout()
        Me.pnlTaisho3.SuspendLayout()
        Me.pnlComment1.SuspendLayout()
        Me.pnlComment2.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlComment3.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlComment4.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHMemoriS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHMemoriL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label01
        '
        Me.Label01.AutoSize = True
        Me.Label01.Location = New System.Drawing.Point(872, 32)
        Me.Label01.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label01.Name = "Label01"
        Me.Label01.Size = New System.Drawing.Size(88, 16)
        Me.Label01.TabIndex = 5
        Me.Label01.Text = "表編集画面"
        Me.Label01.Visible = False
        '
        'CmdBtnEnd
        '
        Me.CmdBtnEnd.Location = New System.Drawing.Point(17, 134)
        Me.CmdBtnEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnEnd.Name = "CmdBtnEnd"
        Me.CmdBtnEnd.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnEnd.TabIndex = 54
        Me.CmdBtnEnd.Text = "終了"
        Me.CmdBtnEnd.UseVisualStyleBackColor = True
        '
        'CmdBtnSave
        '
        Me.CmdBtnSave.Location = New System.Drawing.Point(17, 92)
        Me.CmdBtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnSave.Name = "CmdBtnSave"
        Me.CmdBtnSave.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnSave.TabIndex = 53
        Me.CmdBtnSave.Text = "保存"
        Me.CmdBtnSave.UseVisualStyleBackColor = True
        '
        'CmdBtnPrint
        '
        Me.CmdBtnPrint.Location = New System.Drawing.Point(17, 51)
        Me.CmdBtnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnPrint.Name = "CmdBtnPrint"
        Me.CmdBtnPrint.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnPrint.TabIndex = 52
        Me.CmdBtnPrint.Text = "印刷"
        Me.CmdBtnPrint.UseVisualStyleBackColor = True
        '
        'CmdBtnCancel
        '
        Me.CmdBtnCancel.Location = New System.Drawing.Point(17, 9)
        Me.CmdBtnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnCancel.Name = "CmdBtnCancel"
        Me.CmdBtnCancel.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnCancel.TabIndex = 51
        Me.CmdBtnCancel.Text = "キャンセル"
        Me.CmdBtnCancel.UseVisualStyleBackColor = True
        '
        'FpSpdGraph1
        '
        Me.FpSpdGraph1.AccessibleDescription = "FpSpdGraph1, Sheet1, Row 0, Column 0, "
        Me.FpSpdGraph1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpdGraph1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpdGraph1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.FpSpdGraph1.Location = New System.Drawing.Point(0, 0)
        Me.FpSpdGraph1.Name = "FpSpdGraph1"
        Me.FpSpdGraph1.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.FpSpdGraph1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpdGraph1_Sheet1})
        Me.FpSpdGraph1.Size = New System.Drawing.Size(684, 612)
        Me.FpSpdGraph1.TabIndex = 10
        Me.FpSpdGraph1.TabStop = False
        Me.FpSpdGraph1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'FpSpdGraph1_Sheet1
        '
        Me.FpSpdGraph1_Sheet1.Reset()
        Me.FpSpdGraph1_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.FpSpdGraph1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpdGraph1_Sheet1.ColumnCount = 5
        Me.FpSpdGraph1_Sheet1.RowCount = 160
        Me.FpSpdGraph1_Sheet1.RowHeader.ColumnCount = 2
        Me.FpSpdGraph1_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        TextCellType2.Multiline = True
        TextCellType2.WordWrap = True
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 0).CellType = TextCellType2
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Ａ"
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType3.Multiline = True
        TextCellType3.WordWrap = True
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 1).CellType = TextCellType3
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Ｂ"
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType4.Multiline = True
        TextCellType4.WordWrap = True
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 2).CellType = TextCellType4
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Ｃ"
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType5.Multiline = True
        TextCellType5.WordWrap = True
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 3).CellType = TextCellType5
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Ｄ"
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        TextCellType6.Multiline = True
        TextCellType6.WordWrap = True
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 4).CellType = TextCellType6
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Ｅ"
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.Border = LineBorder3
        TextCellType7.WordWrap = True
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.CellType = TextCellType7
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.FpSpdGraph1_Sheet1.ColumnHeader.DefaultStyle.Renderer = TextCellType7
        Me.FpSpdGraph1_Sheet1.ColumnHeader.Rows.Get(0).Height = 130.0!
        Me.FpSpdGraph1_Sheet1.Columns.Get(0).Label = "Ａ"
        Me.FpSpdGraph1_Sheet1.Columns.Get(0).Width = 100.0!
        Me.FpSpdGraph1_Sheet1.Columns.Get(1).Label = "Ｂ"
        Me.FpSpdGraph1_Sheet1.Columns.Get(1).Width = 100.0!
        Me.FpSpdGraph1_Sheet1.Columns.Get(2).Label = "Ｃ"
        Me.FpSpdGraph1_Sheet1.Columns.Get(2).Width = 100.0!
        Me.FpSpdGraph1_Sheet1.Columns.Get(3).Label = "Ｄ"
        Me.FpSpdGraph1_Sheet1.Columns.Get(3).Width = 100.0!
        Me.FpSpdGraph1_Sheet1.Columns.Get(4).Label = "Ｅ"
        Me.FpSpdGraph1_Sheet1.Columns.Get(4).Resizable = False
        Me.FpSpdGraph1_Sheet1.Columns.Get(4).Width = 100.0!
        Me.FpSpdGraph1_Sheet1.DefaultStyle.Border = LineBorder4
        Me.FpSpdGraph1_Sheet1.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpdGraph1_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.FpSpdGraph1_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        Me.FpSpdGraph1_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(0, 0).RowSpan = 40
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(0, 0).Value = "対処①"
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(0, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(20, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(40, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(40, 0).RowSpan = 40
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(40, 0).Value = "対処②"
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(40, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(40, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(60, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(80, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(80, 0).RowSpan = 40
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(80, 0).Value = "対処③"
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(80, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(80, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(100, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(120, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(120, 0).RowSpan = 40
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(120, 0).Value = "対処④"
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(120, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(120, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Cells.Get(140, 1).RowSpan = 20
        Me.FpSpdGraph1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpdGraph1_Sheet1.RowHeader.Columns.Get(0).Width = 130.0!
        Me.FpSpdGraph1_Sheet1.RowHeader.Columns.Get(1).Width = 51.0!
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.Border = LineBorder5
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.CellType = TextCellType1
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.FpSpdGraph1_Sheet1.RowHeader.DefaultStyle.Renderer = TextCellType1
        Me.FpSpdGraph1_Sheet1.RowHeader.Rows.Default.Resizable = False
        Me.FpSpdGraph1_Sheet1.Rows.Default.Height = 3.0!
        Me.FpSpdGraph1_Sheet1.Rows.Default.Resizable = False
        Me.FpSpdGraph1_Sheet1.Rows.Get(0).Border = ComplexBorder4
        Me.FpSpdGraph1_Sheet1.Rows.Get(20).Border = ComplexBorder5
        Me.FpSpdGraph1_Sheet1.Rows.Get(40).Border = ComplexBorder6
        Me.FpSpdGraph1_Sheet1.Rows.Get(60).Border = ComplexBorder7
        Me.FpSpdGraph1_Sheet1.Rows.Get(80).Border = ComplexBorder8
        Me.FpSpdGraph1_Sheet1.Rows.Get(100).Border = ComplexBorder1
        Me.FpSpdGraph1_Sheet1.Rows.Get(120).Border = ComplexBorder2
        Me.FpSpdGraph1_Sheet1.Rows.Get(140).Border = ComplexBorder3
        Me.FpSpdGraph1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.None
        Me.FpSpdGraph1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label02
        '
        Me.Label02.AutoSize = True
        Me.Label02.Location = New System.Drawing.Point(3, 4)
        Me.Label02.Name = "Label02"
        Me.Label02.Size = New System.Drawing.Size(72, 16)
        Me.Label02.TabIndex = 11
        Me.Label02.Text = "診断確率"
        '
        'TxtBoxKakuritsuA
        '
        Me.TxtBoxKakuritsuA.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxKakuritsuA.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxKakuritsuA.Location = New System.Drawing.Point(113, 0)
        Me.TxtBoxKakuritsuA.MaxLength = 4
        Me.TxtBoxKakuritsuA.Name = "TxtBoxKakuritsuA"
        Me.TxtBoxKakuritsuA.Size = New System.Drawing.Size(40, 19)
        Me.TxtBoxKakuritsuA.TabIndex = 12
        Me.TxtBoxKakuritsuA.Text = "9.99"
        Me.TxtBoxKakuritsuA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxKakuritsuB
        '
        Me.TxtBoxKakuritsuB.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxKakuritsuB.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxKakuritsuB.Location = New System.Drawing.Point(204, 0)
        Me.TxtBoxKakuritsuB.MaxLength = 4
        Me.TxtBoxKakuritsuB.Name = "TxtBoxKakuritsuB"
        Me.TxtBoxKakuritsuB.Size = New System.Drawing.Size(40, 19)
        Me.TxtBoxKakuritsuB.TabIndex = 13
        Me.TxtBoxKakuritsuB.Text = "9.9"
        Me.TxtBoxKakuritsuB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxKakuritsuC
        '
        Me.TxtBoxKakuritsuC.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxKakuritsuC.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxKakuritsuC.Location = New System.Drawing.Point(297, 0)
        Me.TxtBoxKakuritsuC.MaxLength = 4
        Me.TxtBoxKakuritsuC.Name = "TxtBoxKakuritsuC"
        Me.TxtBoxKakuritsuC.Size = New System.Drawing.Size(40, 19)
        Me.TxtBoxKakuritsuC.TabIndex = 14
        Me.TxtBoxKakuritsuC.Text = "9.9"
        Me.TxtBoxKakuritsuC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxKakuritsuD
        '
        Me.TxtBoxKakuritsuD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxKakuritsuD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxKakuritsuD.Location = New System.Drawing.Point(388, 0)
        Me.TxtBoxKakuritsuD.MaxLength = 4
        Me.TxtBoxKakuritsuD.Name = "TxtBoxKakuritsuD"
        Me.TxtBoxKakuritsuD.Size = New System.Drawing.Size(40, 19)
        Me.TxtBoxKakuritsuD.TabIndex = 15
        Me.TxtBoxKakuritsuD.Text = "9.9"
        Me.TxtBoxKakuritsuD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxKakuritsuE
        '
        Me.TxtBoxKakuritsuE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxKakuritsuE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxKakuritsuE.Location = New System.Drawing.Point(477, 0)
        Me.TxtBoxKakuritsuE.MaxLength = 4
        Me.TxtBoxKakuritsuE.Name = "TxtBoxKakuritsuE"
        Me.TxtBoxKakuritsuE.ReadOnly = True
        Me.TxtBoxKakuritsuE.Size = New System.Drawing.Size(40, 19)
        Me.TxtBoxKakuritsuE.TabIndex = 16
        Me.TxtBoxKakuritsuE.Text = "9.9"
        Me.TxtBoxKakuritsuE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label03
        '
        Me.Label03.AutoSize = True
        Me.Label03.Location = New System.Drawing.Point(3, 14)
        Me.Label03.Name = "Label03"
        Me.Label03.Size = New System.Drawing.Size(56, 16)
        Me.Label03.TabIndex = 17
        Me.Label03.Text = "対処①"
        '
        'Label04
        '
        Me.Label04.AutoSize = True
        Me.Label04.Location = New System.Drawing.Point(3, 15)
        Me.Label04.Name = "Label04"
        Me.Label04.Size = New System.Drawing.Size(56, 16)
        Me.Label04.TabIndex = 18
        Me.Label04.Text = "対処②"
        '
        'Label05
        '
        Me.Label05.AutoSize = True
        Me.Label05.Location = New System.Drawing.Point(3, 14)
        Me.Label05.Name = "Label05"
        Me.Label05.Size = New System.Drawing.Size(56, 16)
        Me.Label05.TabIndex = 19
        Me.Label05.Text = "対処③"
        '
        'Label06
        '
        Me.Label06.AutoSize = True
        Me.Label06.Location = New System.Drawing.Point(3, 15)
        Me.Label06.Name = "Label06"
        Me.Label06.Size = New System.Drawing.Size(56, 16)
        Me.Label06.TabIndex = 20
        Me.Label06.Text = "対処④"
        '
        'Label07
        '
        Me.Label07.AutoSize = True
        Me.Label07.Location = New System.Drawing.Point(63, 3)
        Me.Label07.Name = "Label07"
        Me.Label07.Size = New System.Drawing.Size(13, 16)
        Me.Label07.TabIndex = 21
        Me.Label07.Text = "("
        '
        'lblTaisyo1Sa
        '
        Me.lblTaisyo1Sa.AutoSize = True
        Me.lblTaisyo1Sa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaisyo1Sa.Location = New System.Drawing.Point(603, 23)
        Me.lblTaisyo1Sa.Name = "lblTaisyo1Sa"
        Me.lblTaisyo1Sa.Size = New System.Drawing.Size(96, 16)
        Me.lblTaisyo1Sa.TabIndex = 29
        Me.lblTaisyo1Sa.Text = "【差＝　　　】"
        '
        'lblTaisyo2Sa
        '
        Me.lblTaisyo2Sa.AutoSize = True
        Me.lblTaisyo2Sa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaisyo2Sa.Location = New System.Drawing.Point(603, 23)
        Me.lblTaisyo2Sa.Name = "lblTaisyo2Sa"
        Me.lblTaisyo2Sa.Size = New System.Drawing.Size(96, 16)
        Me.lblTaisyo2Sa.TabIndex = 30
        Me.lblTaisyo2Sa.Text = "【差＝　　　】"
        '
        'lblTaisyo3Sa
        '
        Me.lblTaisyo3Sa.AutoSize = True
        Me.lblTaisyo3Sa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaisyo3Sa.Location = New System.Drawing.Point(603, 22)
        Me.lblTaisyo3Sa.Name = "lblTaisyo3Sa"
        Me.lblTaisyo3Sa.Size = New System.Drawing.Size(96, 16)
        Me.lblTaisyo3Sa.TabIndex = 31
        Me.lblTaisyo3Sa.Text = "【差＝　　　】"
        '
        'lblTaisyo4Sa
        '
        Me.lblTaisyo4Sa.AutoSize = True
        Me.lblTaisyo4Sa.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaisyo4Sa.Location = New System.Drawing.Point(603, 23)
        Me.lblTaisyo4Sa.Name = "lblTaisyo4Sa"
        Me.lblTaisyo4Sa.Size = New System.Drawing.Size(96, 16)
        Me.lblTaisyo4Sa.TabIndex = 32
        Me.lblTaisyo4Sa.Text = "【差＝　　　】"
        '
        'TxtBoxTaisyo1ARieki
        '
        Me.TxtBoxTaisyo1ARieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1ARieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1ARieki.Location = New System.Drawing.Point(75, 0)
        Me.TxtBoxTaisyo1ARieki.MaxLength = 2
        Me.TxtBoxTaisyo1ARieki.Name = "TxtBoxTaisyo1ARieki"
        Me.TxtBoxTaisyo1ARieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1ARieki.TabIndex = 33
        Me.TxtBoxTaisyo1ARieki.Text = "99"
        Me.TxtBoxTaisyo1ARieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1BRieki
        '
        Me.TxtBoxTaisyo1BRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1BRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1BRieki.Location = New System.Drawing.Point(158, 0)
        Me.TxtBoxTaisyo1BRieki.MaxLength = 2
        Me.TxtBoxTaisyo1BRieki.Name = "TxtBoxTaisyo1BRieki"
        Me.TxtBoxTaisyo1BRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1BRieki.TabIndex = 34
        Me.TxtBoxTaisyo1BRieki.Text = "99"
        Me.TxtBoxTaisyo1BRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1CRieki
        '
        Me.TxtBoxTaisyo1CRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1CRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1CRieki.Location = New System.Drawing.Point(241, 0)
        Me.TxtBoxTaisyo1CRieki.MaxLength = 2
        Me.TxtBoxTaisyo1CRieki.Name = "TxtBoxTaisyo1CRieki"
        Me.TxtBoxTaisyo1CRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1CRieki.TabIndex = 35
        Me.TxtBoxTaisyo1CRieki.Text = "99"
        Me.TxtBoxTaisyo1CRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1DRieki
        '
        Me.TxtBoxTaisyo1DRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1DRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1DRieki.Location = New System.Drawing.Point(327, 0)
        Me.TxtBoxTaisyo1DRieki.MaxLength = 2
        Me.TxtBoxTaisyo1DRieki.Name = "TxtBoxTaisyo1DRieki"
        Me.TxtBoxTaisyo1DRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1DRieki.TabIndex = 36
        Me.TxtBoxTaisyo1DRieki.Text = "99"
        Me.TxtBoxTaisyo1DRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1ERieki
        '
        Me.TxtBoxTaisyo1ERieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1ERieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1ERieki.Location = New System.Drawing.Point(411, 0)
        Me.TxtBoxTaisyo1ERieki.MaxLength = 2
        Me.TxtBoxTaisyo1ERieki.Name = "TxtBoxTaisyo1ERieki"
        Me.TxtBoxTaisyo1ERieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1ERieki.TabIndex = 37
        Me.TxtBoxTaisyo1ERieki.Text = "99"
        Me.TxtBoxTaisyo1ERieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1EFurieki
        '
        Me.TxtBoxTaisyo1EFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1EFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1EFurieki.Location = New System.Drawing.Point(411, 19)
        Me.TxtBoxTaisyo1EFurieki.MaxLength = 2
        Me.TxtBoxTaisyo1EFurieki.Name = "TxtBoxTaisyo1EFurieki"
        Me.TxtBoxTaisyo1EFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1EFurieki.TabIndex = 43
        Me.TxtBoxTaisyo1EFurieki.Text = "99"
        Me.TxtBoxTaisyo1EFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1DFurieki
        '
        Me.TxtBoxTaisyo1DFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1DFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1DFurieki.Location = New System.Drawing.Point(327, 19)
        Me.TxtBoxTaisyo1DFurieki.MaxLength = 2
        Me.TxtBoxTaisyo1DFurieki.Name = "TxtBoxTaisyo1DFurieki"
        Me.TxtBoxTaisyo1DFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1DFurieki.TabIndex = 42
        Me.TxtBoxTaisyo1DFurieki.Text = "99"
        Me.TxtBoxTaisyo1DFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1CFurieki
        '
        Me.TxtBoxTaisyo1CFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1CFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1CFurieki.Location = New System.Drawing.Point(241, 19)
        Me.TxtBoxTaisyo1CFurieki.MaxLength = 2
        Me.TxtBoxTaisyo1CFurieki.Name = "TxtBoxTaisyo1CFurieki"
        Me.TxtBoxTaisyo1CFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1CFurieki.TabIndex = 41
        Me.TxtBoxTaisyo1CFurieki.Text = "99"
        Me.TxtBoxTaisyo1CFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1BFurieki
        '
        Me.TxtBoxTaisyo1BFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1BFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1BFurieki.Location = New System.Drawing.Point(158, 19)
        Me.TxtBoxTaisyo1BFurieki.MaxLength = 2
        Me.TxtBoxTaisyo1BFurieki.Name = "TxtBoxTaisyo1BFurieki"
        Me.TxtBoxTaisyo1BFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1BFurieki.TabIndex = 40
        Me.TxtBoxTaisyo1BFurieki.Text = "99"
        Me.TxtBoxTaisyo1BFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo1AFurieki
        '
        Me.TxtBoxTaisyo1AFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo1AFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo1AFurieki.Location = New System.Drawing.Point(75, 19)
        Me.TxtBoxTaisyo1AFurieki.MaxLength = 2
        Me.TxtBoxTaisyo1AFurieki.Name = "TxtBoxTaisyo1AFurieki"
        Me.TxtBoxTaisyo1AFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo1AFurieki.TabIndex = 39
        Me.TxtBoxTaisyo1AFurieki.Text = "99"
        Me.TxtBoxTaisyo1AFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2ERieki
        '
        Me.TxtBoxTaisyo2ERieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2ERieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2ERieki.Location = New System.Drawing.Point(411, 1)
        Me.TxtBoxTaisyo2ERieki.MaxLength = 2
        Me.TxtBoxTaisyo2ERieki.Name = "TxtBoxTaisyo2ERieki"
        Me.TxtBoxTaisyo2ERieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2ERieki.TabIndex = 49
        Me.TxtBoxTaisyo2ERieki.Text = "99"
        Me.TxtBoxTaisyo2ERieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2DRieki
        '
        Me.TxtBoxTaisyo2DRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2DRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2DRieki.Location = New System.Drawing.Point(327, 1)
        Me.TxtBoxTaisyo2DRieki.MaxLength = 2
        Me.TxtBoxTaisyo2DRieki.Name = "TxtBoxTaisyo2DRieki"
        Me.TxtBoxTaisyo2DRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2DRieki.TabIndex = 48
        Me.TxtBoxTaisyo2DRieki.Text = "99"
        Me.TxtBoxTaisyo2DRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2CRieki
        '
        Me.TxtBoxTaisyo2CRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2CRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2CRieki.Location = New System.Drawing.Point(241, 1)
        Me.TxtBoxTaisyo2CRieki.MaxLength = 2
        Me.TxtBoxTaisyo2CRieki.Name = "TxtBoxTaisyo2CRieki"
        Me.TxtBoxTaisyo2CRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2CRieki.TabIndex = 47
        Me.TxtBoxTaisyo2CRieki.Text = "99"
        Me.TxtBoxTaisyo2CRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2BRieki
        '
        Me.TxtBoxTaisyo2BRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2BRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2BRieki.Location = New System.Drawing.Point(158, 1)
        Me.TxtBoxTaisyo2BRieki.MaxLength = 2
        Me.TxtBoxTaisyo2BRieki.Name = "TxtBoxTaisyo2BRieki"
        Me.TxtBoxTaisyo2BRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2BRieki.TabIndex = 46
        Me.TxtBoxTaisyo2BRieki.Text = "99"
        Me.TxtBoxTaisyo2BRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2ARieki
        '
        Me.TxtBoxTaisyo2ARieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2ARieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2ARieki.Location = New System.Drawing.Point(75, 1)
        Me.TxtBoxTaisyo2ARieki.MaxLength = 2
        Me.TxtBoxTaisyo2ARieki.Name = "TxtBoxTaisyo2ARieki"
        Me.TxtBoxTaisyo2ARieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2ARieki.TabIndex = 45
        Me.TxtBoxTaisyo2ARieki.Text = "99"
        Me.TxtBoxTaisyo2ARieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2EFurieki
        '
        Me.TxtBoxTaisyo2EFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2EFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2EFurieki.Location = New System.Drawing.Point(411, 20)
        Me.TxtBoxTaisyo2EFurieki.MaxLength = 2
        Me.TxtBoxTaisyo2EFurieki.Name = "TxtBoxTaisyo2EFurieki"
        Me.TxtBoxTaisyo2EFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2EFurieki.TabIndex = 55
        Me.TxtBoxTaisyo2EFurieki.Text = "99"
        Me.TxtBoxTaisyo2EFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2DFurieki
        '
        Me.TxtBoxTaisyo2DFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2DFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2DFurieki.Location = New System.Drawing.Point(327, 20)
        Me.TxtBoxTaisyo2DFurieki.MaxLength = 2
        Me.TxtBoxTaisyo2DFurieki.Name = "TxtBoxTaisyo2DFurieki"
        Me.TxtBoxTaisyo2DFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2DFurieki.TabIndex = 54
        Me.TxtBoxTaisyo2DFurieki.Text = "99"
        Me.TxtBoxTaisyo2DFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2CFurieki
        '
        Me.TxtBoxTaisyo2CFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2CFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2CFurieki.Location = New System.Drawing.Point(241, 20)
        Me.TxtBoxTaisyo2CFurieki.MaxLength = 2
        Me.TxtBoxTaisyo2CFurieki.Name = "TxtBoxTaisyo2CFurieki"
        Me.TxtBoxTaisyo2CFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2CFurieki.TabIndex = 53
        Me.TxtBoxTaisyo2CFurieki.Text = "99"
        Me.TxtBoxTaisyo2CFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2BFurieki
        '
        Me.TxtBoxTaisyo2BFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2BFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2BFurieki.Location = New System.Drawing.Point(158, 20)
        Me.TxtBoxTaisyo2BFurieki.MaxLength = 2
        Me.TxtBoxTaisyo2BFurieki.Name = "TxtBoxTaisyo2BFurieki"
        Me.TxtBoxTaisyo2BFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2BFurieki.TabIndex = 52
        Me.TxtBoxTaisyo2BFurieki.Text = "99"
        Me.TxtBoxTaisyo2BFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo2AFurieki
        '
        Me.TxtBoxTaisyo2AFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo2AFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo2AFurieki.Location = New System.Drawing.Point(75, 20)
        Me.TxtBoxTaisyo2AFurieki.MaxLength = 2
        Me.TxtBoxTaisyo2AFurieki.Name = "TxtBoxTaisyo2AFurieki"
        Me.TxtBoxTaisyo2AFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo2AFurieki.TabIndex = 51
        Me.TxtBoxTaisyo2AFurieki.Text = "99"
        Me.TxtBoxTaisyo2AFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3ERieki
        '
        Me.TxtBoxTaisyo3ERieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3ERieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3ERieki.Location = New System.Drawing.Point(411, 0)
        Me.TxtBoxTaisyo3ERieki.MaxLength = 2
        Me.TxtBoxTaisyo3ERieki.Name = "TxtBoxTaisyo3ERieki"
        Me.TxtBoxTaisyo3ERieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3ERieki.TabIndex = 61
        Me.TxtBoxTaisyo3ERieki.Text = "99"
        Me.TxtBoxTaisyo3ERieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3DRieki
        '
        Me.TxtBoxTaisyo3DRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3DRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3DRieki.Location = New System.Drawing.Point(327, 0)
        Me.TxtBoxTaisyo3DRieki.MaxLength = 2
        Me.TxtBoxTaisyo3DRieki.Name = "TxtBoxTaisyo3DRieki"
        Me.TxtBoxTaisyo3DRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3DRieki.TabIndex = 60
        Me.TxtBoxTaisyo3DRieki.Text = "99"
        Me.TxtBoxTaisyo3DRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3CRieki
        '
        Me.TxtBoxTaisyo3CRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3CRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3CRieki.Location = New System.Drawing.Point(241, 0)
        Me.TxtBoxTaisyo3CRieki.MaxLength = 2
        Me.TxtBoxTaisyo3CRieki.Name = "TxtBoxTaisyo3CRieki"
        Me.TxtBoxTaisyo3CRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3CRieki.TabIndex = 59
        Me.TxtBoxTaisyo3CRieki.Text = "99"
        Me.TxtBoxTaisyo3CRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3BRieki
        '
        Me.TxtBoxTaisyo3BRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3BRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3BRieki.Location = New System.Drawing.Point(158, 0)
        Me.TxtBoxTaisyo3BRieki.MaxLength = 2
        Me.TxtBoxTaisyo3BRieki.Name = "TxtBoxTaisyo3BRieki"
        Me.TxtBoxTaisyo3BRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3BRieki.TabIndex = 58
        Me.TxtBoxTaisyo3BRieki.Text = "99"
        Me.TxtBoxTaisyo3BRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3ARieki
        '
        Me.TxtBoxTaisyo3ARieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3ARieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3ARieki.Location = New System.Drawing.Point(75, 0)
        Me.TxtBoxTaisyo3ARieki.MaxLength = 2
        Me.TxtBoxTaisyo3ARieki.Name = "TxtBoxTaisyo3ARieki"
        Me.TxtBoxTaisyo3ARieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3ARieki.TabIndex = 57
        Me.TxtBoxTaisyo3ARieki.Text = "99"
        Me.TxtBoxTaisyo3ARieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3EFurieki
        '
        Me.TxtBoxTaisyo3EFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3EFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3EFurieki.Location = New System.Drawing.Point(411, 19)
        Me.TxtBoxTaisyo3EFurieki.MaxLength = 2
        Me.TxtBoxTaisyo3EFurieki.Name = "TxtBoxTaisyo3EFurieki"
        Me.TxtBoxTaisyo3EFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3EFurieki.TabIndex = 67
        Me.TxtBoxTaisyo3EFurieki.Text = "99"
        Me.TxtBoxTaisyo3EFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3DFurieki
        '
        Me.TxtBoxTaisyo3DFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3DFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3DFurieki.Location = New System.Drawing.Point(327, 19)
        Me.TxtBoxTaisyo3DFurieki.MaxLength = 2
        Me.TxtBoxTaisyo3DFurieki.Name = "TxtBoxTaisyo3DFurieki"
        Me.TxtBoxTaisyo3DFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3DFurieki.TabIndex = 66
        Me.TxtBoxTaisyo3DFurieki.Text = "99"
        Me.TxtBoxTaisyo3DFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3CFurieki
        '
        Me.TxtBoxTaisyo3CFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3CFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3CFurieki.Location = New System.Drawing.Point(241, 19)
        Me.TxtBoxTaisyo3CFurieki.MaxLength = 2
        Me.TxtBoxTaisyo3CFurieki.Name = "TxtBoxTaisyo3CFurieki"
        Me.TxtBoxTaisyo3CFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3CFurieki.TabIndex = 65
        Me.TxtBoxTaisyo3CFurieki.Text = "99"
        Me.TxtBoxTaisyo3CFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3BFurieki
        '
        Me.TxtBoxTaisyo3BFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3BFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3BFurieki.Location = New System.Drawing.Point(158, 19)
        Me.TxtBoxTaisyo3BFurieki.MaxLength = 2
        Me.TxtBoxTaisyo3BFurieki.Name = "TxtBoxTaisyo3BFurieki"
        Me.TxtBoxTaisyo3BFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3BFurieki.TabIndex = 64
        Me.TxtBoxTaisyo3BFurieki.Text = "99"
        Me.TxtBoxTaisyo3BFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo3AFurieki
        '
        Me.TxtBoxTaisyo3AFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo3AFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo3AFurieki.Location = New System.Drawing.Point(75, 19)
        Me.TxtBoxTaisyo3AFurieki.MaxLength = 2
        Me.TxtBoxTaisyo3AFurieki.Name = "TxtBoxTaisyo3AFurieki"
        Me.TxtBoxTaisyo3AFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo3AFurieki.TabIndex = 63
        Me.TxtBoxTaisyo3AFurieki.Text = "99"
        Me.TxtBoxTaisyo3AFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4ERieki
        '
        Me.TxtBoxTaisyo4ERieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4ERieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4ERieki.Location = New System.Drawing.Point(411, 1)
        Me.TxtBoxTaisyo4ERieki.MaxLength = 2
        Me.TxtBoxTaisyo4ERieki.Name = "TxtBoxTaisyo4ERieki"
        Me.TxtBoxTaisyo4ERieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4ERieki.TabIndex = 73
        Me.TxtBoxTaisyo4ERieki.Text = "99"
        Me.TxtBoxTaisyo4ERieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4DRieki
        '
        Me.TxtBoxTaisyo4DRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4DRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4DRieki.Location = New System.Drawing.Point(327, 1)
        Me.TxtBoxTaisyo4DRieki.MaxLength = 2
        Me.TxtBoxTaisyo4DRieki.Name = "TxtBoxTaisyo4DRieki"
        Me.TxtBoxTaisyo4DRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4DRieki.TabIndex = 72
        Me.TxtBoxTaisyo4DRieki.Text = "99"
        Me.TxtBoxTaisyo4DRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4CRieki
        '
        Me.TxtBoxTaisyo4CRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4CRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4CRieki.Location = New System.Drawing.Point(241, 1)
        Me.TxtBoxTaisyo4CRieki.MaxLength = 2
        Me.TxtBoxTaisyo4CRieki.Name = "TxtBoxTaisyo4CRieki"
        Me.TxtBoxTaisyo4CRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4CRieki.TabIndex = 71
        Me.TxtBoxTaisyo4CRieki.Text = "99"
        Me.TxtBoxTaisyo4CRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4BRieki
        '
        Me.TxtBoxTaisyo4BRieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4BRieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4BRieki.Location = New System.Drawing.Point(158, 1)
        Me.TxtBoxTaisyo4BRieki.MaxLength = 2
        Me.TxtBoxTaisyo4BRieki.Name = "TxtBoxTaisyo4BRieki"
        Me.TxtBoxTaisyo4BRieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4BRieki.TabIndex = 70
        Me.TxtBoxTaisyo4BRieki.Text = "99"
        Me.TxtBoxTaisyo4BRieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4ARieki
        '
        Me.TxtBoxTaisyo4ARieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4ARieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4ARieki.Location = New System.Drawing.Point(75, 1)
        Me.TxtBoxTaisyo4ARieki.MaxLength = 2
        Me.TxtBoxTaisyo4ARieki.Name = "TxtBoxTaisyo4ARieki"
        Me.TxtBoxTaisyo4ARieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4ARieki.TabIndex = 69
        Me.TxtBoxTaisyo4ARieki.Text = "99"
        Me.TxtBoxTaisyo4ARieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4EFurieki
        '
        Me.TxtBoxTaisyo4EFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4EFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4EFurieki.Location = New System.Drawing.Point(411, 20)
        Me.TxtBoxTaisyo4EFurieki.MaxLength = 2
        Me.TxtBoxTaisyo4EFurieki.Name = "TxtBoxTaisyo4EFurieki"
        Me.TxtBoxTaisyo4EFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4EFurieki.TabIndex = 79
        Me.TxtBoxTaisyo4EFurieki.Text = "99"
        Me.TxtBoxTaisyo4EFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4DFurieki
        '
        Me.TxtBoxTaisyo4DFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4DFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4DFurieki.Location = New System.Drawing.Point(327, 20)
        Me.TxtBoxTaisyo4DFurieki.MaxLength = 2
        Me.TxtBoxTaisyo4DFurieki.Name = "TxtBoxTaisyo4DFurieki"
        Me.TxtBoxTaisyo4DFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4DFurieki.TabIndex = 78
        Me.TxtBoxTaisyo4DFurieki.Text = "99"
        Me.TxtBoxTaisyo4DFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4CFurieki
        '
        Me.TxtBoxTaisyo4CFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4CFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4CFurieki.Location = New System.Drawing.Point(241, 20)
        Me.TxtBoxTaisyo4CFurieki.MaxLength = 2
        Me.TxtBoxTaisyo4CFurieki.Name = "TxtBoxTaisyo4CFurieki"
        Me.TxtBoxTaisyo4CFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4CFurieki.TabIndex = 77
        Me.TxtBoxTaisyo4CFurieki.Text = "99"
        Me.TxtBoxTaisyo4CFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4BFurieki
        '
        Me.TxtBoxTaisyo4BFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4BFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4BFurieki.Location = New System.Drawing.Point(158, 20)
        Me.TxtBoxTaisyo4BFurieki.MaxLength = 2
        Me.TxtBoxTaisyo4BFurieki.Name = "TxtBoxTaisyo4BFurieki"
        Me.TxtBoxTaisyo4BFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4BFurieki.TabIndex = 76
        Me.TxtBoxTaisyo4BFurieki.Text = "99"
        Me.TxtBoxTaisyo4BFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtBoxTaisyo4AFurieki
        '
        Me.TxtBoxTaisyo4AFurieki.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxTaisyo4AFurieki.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBoxTaisyo4AFurieki.Location = New System.Drawing.Point(75, 20)
        Me.TxtBoxTaisyo4AFurieki.MaxLength = 2
        Me.TxtBoxTaisyo4AFurieki.Name = "TxtBoxTaisyo4AFurieki"
        Me.TxtBoxTaisyo4AFurieki.Size = New System.Drawing.Size(32, 19)
        Me.TxtBoxTaisyo4AFurieki.TabIndex = 75
        Me.TxtBoxTaisyo4AFurieki.Text = "99"
        Me.TxtBoxTaisyo4AFurieki.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTaisyo1Rieki
        '
        Me.lblTaisyo1Rieki.AutoSize = True
        Me.lblTaisyo1Rieki.Location = New System.Drawing.Point(498, 4)
        Me.lblTaisyo1Rieki.Name = "lblTaisyo1Rieki"
        Me.lblTaisyo1Rieki.Size = New System.Drawing.Size(99, 16)
        Me.lblTaisyo1Rieki.TabIndex = 80
        Me.lblTaisyo1Rieki.Text = "　利益 (　　　)"
        '
        'lblTaisyo1Furieki
        '
        Me.lblTaisyo1Furieki.AutoSize = True
        Me.lblTaisyo1Furieki.Location = New System.Drawing.Point(493, 23)
        Me.lblTaisyo1Furieki.Name = "lblTaisyo1Furieki"
        Me.lblTaisyo1Furieki.Size = New System.Drawing.Size(104, 16)
        Me.lblTaisyo1Furieki.TabIndex = 81
        Me.lblTaisyo1Furieki.Text = "不利益 (　　　)"
        '
        'lblTaisyo2Furieki
        '
        Me.lblTaisyo2Furieki.AutoSize = True
        Me.lblTaisyo2Furieki.Location = New System.Drawing.Point(492, 24)
        Me.lblTaisyo2Furieki.Name = "lblTaisyo2Furieki"
        Me.lblTaisyo2Furieki.Size = New System.Drawing.Size(104, 16)
        Me.lblTaisyo2Furieki.TabIndex = 83
        Me.lblTaisyo2Furieki.Text = "不利益 (　　　)"
        '
        'lblTaisyo2Rieki
        '
        Me.lblTaisyo2Rieki.AutoSize = True
        Me.lblTaisyo2Rieki.Location = New System.Drawing.Point(497, 5)
        Me.lblTaisyo2Rieki.Name = "lblTaisyo2Rieki"
        Me.lblTaisyo2Rieki.Size = New System.Drawing.Size(99, 16)
        Me.lblTaisyo2Rieki.TabIndex = 82
        Me.lblTaisyo2Rieki.Text = "　利益 (　　　)"
        '
        'lblTaisyo3Furieki
        '
        Me.lblTaisyo3Furieki.AutoSize = True
        Me.lblTaisyo3Furieki.Location = New System.Drawing.Point(492, 23)
        Me.lblTaisyo3Furieki.Name = "lblTaisyo3Furieki"
        Me.lblTaisyo3Furieki.Size = New System.Drawing.Size(104, 16)
        Me.lblTaisyo3Furieki.TabIndex = 85
        Me.lblTaisyo3Furieki.Text = "不利益 (　　　)"
        '
        'lblTaisyo3Rieki
        '
        Me.lblTaisyo3Rieki.AutoSize = True
        Me.lblTaisyo3Rieki.Location = New System.Drawing.Point(497, 4)
        Me.lblTaisyo3Rieki.Name = "lblTaisyo3Rieki"
        Me.lblTaisyo3Rieki.Size = New System.Drawing.Size(99, 16)
        Me.lblTaisyo3Rieki.TabIndex = 84
        Me.lblTaisyo3Rieki.Text = "　利益 (　　　)"
        '
        'lblTaisyo4Furieki
        '
        Me.lblTaisyo4Furieki.AutoSize = True
        Me.lblTaisyo4Furieki.Location = New System.Drawing.Point(492, 23)
        Me.lblTaisyo4Furieki.Name = "lblTaisyo4Furieki"
        Me.lblTaisyo4Furieki.Size = New System.Drawing.Size(104, 16)
        Me.lblTaisyo4Furieki.TabIndex = 87
        Me.lblTaisyo4Furieki.Text = "不利益 (　　　)"
        '
        'lblTaisyo4Rieki
        '
        Me.lblTaisyo4Rieki.AutoSize = True
        Me.lblTaisyo4Rieki.Location = New System.Drawing.Point(497, 5)
        Me.lblTaisyo4Rieki.Name = "lblTaisyo4Rieki"
        Me.lblTaisyo4Rieki.Size = New System.Drawing.Size(99, 16)
        Me.lblTaisyo4Rieki.TabIndex = 86
        Me.lblTaisyo4Rieki.Text = "　利益 (　　　)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 12)
        Me.Label16.TabIndex = 89
        Me.Label16.Text = "Ａ"
        '
        'lblB
        '
        Me.lblB.AutoSize = True
        Me.lblB.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblB.Location = New System.Drawing.Point(72, 23)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(14, 12)
        Me.lblB.TabIndex = 90
        Me.lblB.Text = "Ｂ"
        '
        'lblC
        '
        Me.lblC.AutoSize = True
        Me.lblC.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblC.Location = New System.Drawing.Point(144, 45)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(14, 12)
        Me.lblC.TabIndex = 91
        Me.lblC.Text = "Ｃ"
        '
        'lblD
        '
        Me.lblD.AutoSize = True
        Me.lblD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblD.Location = New System.Drawing.Point(214, 65)
        Me.lblD.Name = "lblD"
        Me.lblD.Size = New System.Drawing.Size(14, 12)
        Me.lblD.TabIndex = 92
        Me.lblD.Text = "Ｄ"
        '
        'TxtBoxShikkanNameA
        '
        Me.TxtBoxShikkanNameA.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxShikkanNameA.Location = New System.Drawing.Point(27, 1)
        Me.TxtBoxShikkanNameA.MaxLength = 32
        Me.TxtBoxShikkanNameA.Name = "TxtBoxShikkanNameA"
        Me.TxtBoxShikkanNameA.Size = New System.Drawing.Size(197, 20)
        Me.TxtBoxShikkanNameA.TabIndex = 0
        '
        'TxtBoxShikkanNameB
        '
        Me.TxtBoxShikkanNameB.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxShikkanNameB.Location = New System.Drawing.Point(95, 21)
        Me.TxtBoxShikkanNameB.MaxLength = 32
        Me.TxtBoxShikkanNameB.Name = "TxtBoxShikkanNameB"
        Me.TxtBoxShikkanNameB.Size = New System.Drawing.Size(197, 20)
        Me.TxtBoxShikkanNameB.TabIndex = 1
        '
        'TxtBoxShikkanNameC
        '
        Me.TxtBoxShikkanNameC.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxShikkanNameC.Location = New System.Drawing.Point(164, 41)
        Me.TxtBoxShikkanNameC.MaxLength = 32
        Me.TxtBoxShikkanNameC.Name = "TxtBoxShikkanNameC"
        Me.TxtBoxShikkanNameC.Size = New System.Drawing.Size(197, 20)
        Me.TxtBoxShikkanNameC.TabIndex = 2
        '
        'TxtBoxShikkanNameD
        '
        Me.TxtBoxShikkanNameD.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxShikkanNameD.Location = New System.Drawing.Point(234, 61)
        Me.TxtBoxShikkanNameD.MaxLength = 32
        Me.TxtBoxShikkanNameD.Name = "TxtBoxShikkanNameD"
        Me.TxtBoxShikkanNameD.Size = New System.Drawing.Size(197, 20)
        Me.TxtBoxShikkanNameD.TabIndex = 3
        '
        'TxtBoxShikkanNameE
        '
        Me.TxtBoxShikkanNameE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtBoxShikkanNameE.Location = New System.Drawing.Point(299, 81)
        Me.TxtBoxShikkanNameE.MaxLength = 32
        Me.TxtBoxShikkanNameE.Name = "TxtBoxShikkanNameE"
        Me.TxtBoxShikkanNameE.Size = New System.Drawing.Size(197, 20)
        Me.TxtBoxShikkanNameE.TabIndex = 4
        '
        'lblE
        '
        Me.lblE.AutoSize = True
        Me.lblE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblE.Location = New System.Drawing.Point(279, 85)
        Me.lblE.Name = "lblE"
        Me.lblE.Size = New System.Drawing.Size(14, 12)
        Me.lblE.TabIndex = 98
        Me.lblE.Text = "Ｅ"
        '
        'picVMemoriL
        '
        Me.picVMemoriL.BackColor = System.Drawing.Color.Black
        Me.picVMemoriL.Location = New System.Drawing.Point(709, 23)
        Me.picVMemoriL.Name = "picVMemoriL"
        Me.picVMemoriL.Size = New System.Drawing.Size(2, 12)
        Me.picVMemoriL.TabIndex = 100
        Me.picVMemoriL.TabStop = False
        Me.picVMemoriL.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 12)
        Me.Label1.TabIndex = 121
        Me.Label1.Text = "Ｅ"
        '
        'txtComment1E
        '
        Me.txtComment1E.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment1E.Location = New System.Drawing.Point(22, 99)
        Me.txtComment1E.MaxLength = 100
        Me.txtComment1E.Name = "txtComment1E"
        Me.txtComment1E.Size = New System.Drawing.Size(240, 19)
        Me.txtComment1E.TabIndex = 120
        '
        'txtComment1D
        '
        Me.txtComment1D.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment1D.Location = New System.Drawing.Point(22, 76)
        Me.txtComment1D.MaxLength = 100
        Me.txtComment1D.Name = "txtComment1D"
        Me.txtComment1D.Size = New System.Drawing.Size(240, 19)
        Me.txtComment1D.TabIndex = 119
        '
        'txtComment1C
        '
        Me.txtComment1C.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment1C.Location = New System.Drawing.Point(22, 52)
        Me.txtComment1C.MaxLength = 100
        Me.txtComment1C.Name = "txtComment1C"
        Me.txtComment1C.Size = New System.Drawing.Size(240, 19)
        Me.txtComment1C.TabIndex = 118
        '
        'txtComment1B
        '
        Me.txtComment1B.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment1B.Location = New System.Drawing.Point(22, 29)
        Me.txtComment1B.MaxLength = 100
        Me.txtComment1B.Name = "txtComment1B"
        Me.txtComment1B.Size = New System.Drawing.Size(240, 19)
        Me.txtComment1B.TabIndex = 117
        '
        'txtComment1A
        '
        Me.txtComment1A.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment1A.Location = New System.Drawing.Point(22, 6)
        Me.txtComment1A.MaxLength = 100
        Me.txtComment1A.Name = "txtComment1A"
        Me.txtComment1A.Size = New System.Drawing.Size(240, 19)
        Me.txtComment1A.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 12)
        Me.Label2.TabIndex = 115
        Me.Label2.Text = "Ｄ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 12)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "Ｃ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 12)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Ｂ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(2, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 12)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Ａ"
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(694, 107)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(57, 16)
        Me.lblComment.TabIndex = 111
        Me.lblComment.Text = "コメント"
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Black
        Me.PictureBox14.Location = New System.Drawing.Point(-2, 1)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(265, 1)
        Me.PictureBox14.TabIndex = 123
        Me.PictureBox14.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label33.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(139, 163)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 12)
        Me.Label33.TabIndex = 157
        Me.Label33.Text = "利益"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label34.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(134, 208)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 158
        Me.Label34.Text = "不利益"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label35.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(146, 177)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 12)
        Me.Label35.TabIndex = 159
        Me.Label35.Text = "↑"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label36.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(146, 192)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(17, 12)
        Me.Label36.TabIndex = 160
        Me.Label36.Text = "↓"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label37.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(146, 313)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 12)
        Me.Label37.TabIndex = 164
        Me.Label37.Text = "↓"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label38.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(146, 298)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 163
        Me.Label38.Text = "↑"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label39.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(134, 329)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 12)
        Me.Label39.TabIndex = 162
        Me.Label39.Text = "不利益"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label40.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.Location = New System.Drawing.Point(139, 284)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 161
        Me.Label40.Text = "利益"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label41.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.Location = New System.Drawing.Point(146, 554)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(17, 12)
        Me.Label41.TabIndex = 171
        Me.Label41.Text = "↓"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label42.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(134, 570)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 12)
        Me.Label42.TabIndex = 170
        Me.Label42.Text = "不利益"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label43.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(139, 525)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 12)
        Me.Label43.TabIndex = 169
        Me.Label43.Text = "利益"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label44.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.Location = New System.Drawing.Point(146, 432)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(17, 12)
        Me.Label44.TabIndex = 168
        Me.Label44.Text = "↓"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label45.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.Location = New System.Drawing.Point(146, 417)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(17, 12)
        Me.Label45.TabIndex = 167
        Me.Label45.Text = "↑"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label46.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.Location = New System.Drawing.Point(134, 448)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 12)
        Me.Label46.TabIndex = 166
        Me.Label46.Text = "不利益"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label47.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.Location = New System.Drawing.Point(139, 403)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(29, 12)
        Me.Label47.TabIndex = 165
        Me.Label47.Text = "利益"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Label48.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(146, 538)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(17, 12)
        Me.Label48.TabIndex = 172
        Me.Label48.Text = "↑"
        '
        'txtShoken
        '
        Me.txtShoken.BackColor = System.Drawing.SystemColors.Window
        Me.txtShoken.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtShoken.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShoken.Location = New System.Drawing.Point(2, 2)
        Me.txtShoken.MaxLength = 100
        Me.txtShoken.Multiline = True
        Me.txtShoken.Name = "txtShoken"
        Me.txtShoken.Size = New System.Drawing.Size(179, 128)
        Me.txtShoken.TabIndex = 0
        Me.txtShoken.Text = "所見"
        '
        'txtTaisho1
        '
        Me.txtTaisho1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisho1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaisho1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaisho1.Location = New System.Drawing.Point(4, 151)
        Me.txtTaisho1.MaxLength = 100
        Me.txtTaisho1.Multiline = True
        Me.txtTaisho1.Name = "txtTaisho1"
        Me.txtTaisho1.Size = New System.Drawing.Size(125, 97)
        Me.txtTaisho1.TabIndex = 186
        Me.txtTaisho1.Text = "対処1"
        '
        'txtTaisho2
        '
        Me.txtTaisho2.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisho2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaisho2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaisho2.Location = New System.Drawing.Point(4, 271)
        Me.txtTaisho2.MaxLength = 100
        Me.txtTaisho2.Multiline = True
        Me.txtTaisho2.Name = "txtTaisho2"
        Me.txtTaisho2.Size = New System.Drawing.Size(125, 97)
        Me.txtTaisho2.TabIndex = 187
        Me.txtTaisho2.Text = "対処2"
        '
        'txtTaisho3
        '
        Me.txtTaisho3.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisho3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaisho3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaisho3.Location = New System.Drawing.Point(4, 391)
        Me.txtTaisho3.MaxLength = 100
        Me.txtTaisho3.Multiline = True
        Me.txtTaisho3.Name = "txtTaisho3"
        Me.txtTaisho3.Size = New System.Drawing.Size(125, 97)
        Me.txtTaisho3.TabIndex = 188
        Me.txtTaisho3.Text = "対処3"
        '
        'txtTaisho4
        '
        Me.txtTaisho4.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaisho4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaisho4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTaisho4.Location = New System.Drawing.Point(4, 512)
        Me.txtTaisho4.MaxLength = 100
        Me.txtTaisho4.Multiline = True
        Me.txtTaisho4.Name = "txtTaisho4"
        Me.txtTaisho4.Size = New System.Drawing.Size(125, 97)
        Me.txtTaisho4.TabIndex = 189
        Me.txtTaisho4.Text = "対処4"
        '
        'pnlShikkanName
        '
        Me.pnlShikkanName.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.pnlShikkanName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShikkanName.Controls.Add(Me.lblC)
        Me.pnlShikkanName.Controls.Add(Me.lblD)
        Me.pnlShikkanName.Controls.Add(Me.TxtBoxShikkanNameA)
        Me.pnlShikkanName.Controls.Add(Me.TxtBoxShikkanNameB)
        Me.pnlShikkanName.Controls.Add(Me.TxtBoxShikkanNameC)
        Me.pnlShikkanName.Controls.Add(Me.TxtBoxShikkanNameD)
        Me.pnlShikkanName.Controls.Add(Me.TxtBoxShikkanNameE)
        Me.pnlShikkanName.Controls.Add(Me.lblE)
        Me.pnlShikkanName.Controls.Add(Me.Label16)
        Me.pnlShikkanName.Controls.Add(Me.lblB)
        Me.pnlShikkanName.Location = New System.Drawing.Point(182, 0)
        Me.pnlShikkanName.Name = "pnlShikkanName"
        Me.pnlShikkanName.Size = New System.Drawing.Size(500, 105)
        Me.pnlShikkanName.TabIndex = 1
        '
        'pnlSpd
        '
        Me.pnlSpd.Controls.Add(Me.txtShoken)
        Me.pnlSpd.Controls.Add(Me.txtTaisho4)
        Me.pnlSpd.Controls.Add(Me.txtTaisho3)
        Me.pnlSpd.Controls.Add(Me.txtTaisho2)
        Me.pnlSpd.Controls.Add(Me.txtTaisho1)
        Me.pnlSpd.Controls.Add(Me.Label48)
        Me.pnlSpd.Controls.Add(Me.Label41)
        Me.pnlSpd.Controls.Add(Me.Label42)
        Me.pnlSpd.Controls.Add(Me.Label43)
        Me.pnlSpd.Controls.Add(Me.Label44)
        Me.pnlSpd.Controls.Add(Me.Label45)
        Me.pnlSpd.Controls.Add(Me.Label46)
        Me.pnlSpd.Controls.Add(Me.Label47)
        Me.pnlSpd.Controls.Add(Me.Label33)
        Me.pnlSpd.Controls.Add(Me.Label37)
        Me.pnlSpd.Controls.Add(Me.Label34)
        Me.pnlSpd.Controls.Add(Me.Label38)
        Me.pnlSpd.Controls.Add(Me.Label35)
        Me.pnlSpd.Controls.Add(Me.pnlShikkanName)
        Me.pnlSpd.Controls.Add(Me.Label39)
        Me.pnlSpd.Controls.Add(Me.Label36)
        Me.pnlSpd.Controls.Add(Me.Label40)
        Me.pnlSpd.Controls.Add(Me.FpSpdGraph1)
        Me.pnlSpd.Location = New System.Drawing.Point(3, 0)
        Me.pnlSpd.Name = "pnlSpd"
        Me.pnlSpd.Size = New System.Drawing.Size(688, 618)
        Me.pnlSpd.TabIndex = 1
        '
        'picVMemoriS
        '
        Me.picVMemoriS.BackColor = System.Drawing.Color.Black
        Me.picVMemoriS.Location = New System.Drawing.Point(721, 29)
        Me.picVMemoriS.Name = "picVMemoriS"
        Me.picVMemoriS.Size = New System.Drawing.Size(2, 6)
        Me.picVMemoriS.TabIndex = 112
        Me.picVMemoriS.TabStop = False
        Me.picVMemoriS.Visible = False
        '
        'pnlShindanPerc
        '
        Me.pnlShindanPerc.Controls.Add(Me.Label20)
        Me.pnlShindanPerc.Controls.Add(Me.Label52)
        Me.pnlShindanPerc.Controls.Add(Me.Label18)
        Me.pnlShindanPerc.Controls.Add(Me.TxtBoxKakuritsuA)
        Me.pnlShindanPerc.Controls.Add(Me.Label19)
        Me.pnlShindanPerc.Controls.Add(Me.Label53)
        Me.pnlShindanPerc.Controls.Add(Me.Label17)
        Me.pnlShindanPerc.Controls.Add(Me.TxtBoxKakuritsuB)
        Me.pnlShindanPerc.Controls.Add(Me.Label51)
        Me.pnlShindanPerc.Controls.Add(Me.TxtBoxKakuritsuC)
        Me.pnlShindanPerc.Controls.Add(Me.Label50)
        Me.pnlShindanPerc.Controls.Add(Me.TxtBoxKakuritsuD)
        Me.pnlShindanPerc.Controls.Add(Me.Label49)
        Me.pnlShindanPerc.Controls.Add(Me.TxtBoxKakuritsuE)
        Me.pnlShindanPerc.Controls.Add(Me.Label02)
        Me.pnlShindanPerc.Controls.Add(Me.Label15)
        Me.pnlShindanPerc.Location = New System.Drawing.Point(3, 619)
        Me.pnlShindanPerc.Name = "pnlShindanPerc"
        Me.pnlShindanPerc.Size = New System.Drawing.Size(597, 20)
        Me.pnlShindanPerc.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(451, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 16)
        Me.Label20.TabIndex = 129
        Me.Label20.Text = "E ("
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(519, 2)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(13, 16)
        Me.Label52.TabIndex = 134
        Me.Label52.Text = ")"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(360, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 16)
        Me.Label18.TabIndex = 128
        Me.Label18.Text = "D ("
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(267, 2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 16)
        Me.Label19.TabIndex = 127
        Me.Label19.Text = "C ("
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(430, 2)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(13, 16)
        Me.Label53.TabIndex = 133
        Me.Label53.Text = ")"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(176, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 16)
        Me.Label17.TabIndex = 126
        Me.Label17.Text = "B ("
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(339, 2)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(13, 16)
        Me.Label51.TabIndex = 132
        Me.Label51.Text = ")"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(246, 2)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(13, 16)
        Me.Label50.TabIndex = 131
        Me.Label50.Text = ")"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(155, 2)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(13, 16)
        Me.Label49.TabIndex = 130
        Me.Label49.Text = ")"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(84, 2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 16)
        Me.Label15.TabIndex = 125
        Me.Label15.Text = "A ("
        '
        'pnlTaisho1
        '
        Me.pnlTaisho1.Controls.Add(Me.Label59)
        Me.pnlTaisho1.Controls.Add(Me.Label60)
        Me.pnlTaisho1.Controls.Add(Me.Label61)
        Me.pnlTaisho1.Controls.Add(Me.Label62)
        Me.pnlTaisho1.Controls.Add(Me.Label63)
        Me.pnlTaisho1.Controls.Add(Me.Label64)
        Me.pnlTaisho1.Controls.Add(Me.Label03)
        Me.pnlTaisho1.Controls.Add(Me.lblTaisyo1Sa)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1ARieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1BRieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1CRieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1DRieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1ERieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1AFurieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1BFurieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1CFurieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1DFurieki)
        Me.pnlTaisho1.Controls.Add(Me.TxtBoxTaisyo1EFurieki)
        Me.pnlTaisho1.Controls.Add(Me.lblTaisyo1Rieki)
        Me.pnlTaisho1.Controls.Add(Me.lblTaisyo1Furieki)
        Me.pnlTaisho1.Controls.Add(Me.Label07)
        Me.pnlTaisho1.Controls.Add(Me.Label55)
        Me.pnlTaisho1.Controls.Add(Me.Label54)
        Me.pnlTaisho1.Controls.Add(Me.Label57)
        Me.pnlTaisho1.Controls.Add(Me.Label58)
        Me.pnlTaisho1.Controls.Add(Me.Label56)
        Me.pnlTaisho1.Location = New System.Drawing.Point(3, 642)
        Me.pnlTaisho1.Name = "pnlTaisho1"
        Me.pnlTaisho1.Size = New System.Drawing.Size(710, 38)
        Me.pnlTaisho1.TabIndex = 3
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(63, 21)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(13, 16)
        Me.Label59.TabIndex = 139
        Me.Label59.Text = "("
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(106, 21)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(54, 16)
        Me.Label60.TabIndex = 140
        Me.Label60.Text = ")*A + ("
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(190, 21)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(54, 16)
        Me.Label61.TabIndex = 142
        Me.Label61.Text = ")*B + ("
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(274, 21)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(55, 16)
        Me.Label62.TabIndex = 143
        Me.Label62.Text = ")*C + ("
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(359, 21)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(54, 16)
        Me.Label63.TabIndex = 144
        Me.Label63.Text = ")*D + ("
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(443, 21)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(48, 16)
        Me.Label64.TabIndex = 141
        Me.Label64.Text = ")*E = "
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(106, 3)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(54, 16)
        Me.Label55.TabIndex = 135
        Me.Label55.Text = ")*A + ("
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(190, 3)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(54, 16)
        Me.Label54.TabIndex = 136
        Me.Label54.Text = ")*B + ("
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(274, 3)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(55, 16)
        Me.Label57.TabIndex = 137
        Me.Label57.Text = ")*C + ("
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(359, 3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(54, 16)
        Me.Label58.TabIndex = 138
        Me.Label58.Text = ")*D + ("
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(443, 3)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(48, 16)
        Me.Label56.TabIndex = 136
        Me.Label56.Text = ")*E = "
        '
        'pnlTaisho2
        '
        Me.pnlTaisho2.Controls.Add(Me.Label10)
        Me.pnlTaisho2.Controls.Add(Me.Label65)
        Me.pnlTaisho2.Controls.Add(Me.Label66)
        Me.pnlTaisho2.Controls.Add(Me.Label67)
        Me.pnlTaisho2.Controls.Add(Me.Label68)
        Me.pnlTaisho2.Controls.Add(Me.Label69)
        Me.pnlTaisho2.Controls.Add(Me.Label70)
        Me.pnlTaisho2.Controls.Add(Me.Label71)
        Me.pnlTaisho2.Controls.Add(Me.Label72)
        Me.pnlTaisho2.Controls.Add(Me.Label73)
        Me.pnlTaisho2.Controls.Add(Me.Label74)
        Me.pnlTaisho2.Controls.Add(Me.Label75)
        Me.pnlTaisho2.Controls.Add(Me.Label04)
        Me.pnlTaisho2.Controls.Add(Me.lblTaisyo2Sa)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2ARieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2BRieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2CRieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2DRieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2ERieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2AFurieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2BFurieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2CFurieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2DFurieki)
        Me.pnlTaisho2.Controls.Add(Me.TxtBoxTaisyo2EFurieki)
        Me.pnlTaisho2.Controls.Add(Me.lblTaisyo2Rieki)
        Me.pnlTaisho2.Controls.Add(Me.lblTaisyo2Furieki)
        Me.pnlTaisho2.Location = New System.Drawing.Point(3, 681)
        Me.pnlTaisho2.Name = "pnlTaisho2"
        Me.pnlTaisho2.Size = New System.Drawing.Size(710, 39)
        Me.pnlTaisho2.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(63, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 16)
        Me.Label10.TabIndex = 151
        Me.Label10.Text = "("
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(106, 21)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(54, 16)
        Me.Label65.TabIndex = 152
        Me.Label65.Text = ")*A + ("
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(190, 21)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(54, 16)
        Me.Label66.TabIndex = 154
        Me.Label66.Text = ")*B + ("
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(274, 21)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(55, 16)
        Me.Label67.TabIndex = 155
        Me.Label67.Text = ")*C + ("
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(359, 21)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(54, 16)
        Me.Label68.TabIndex = 156
        Me.Label68.Text = ")*D + ("
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(443, 21)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(48, 16)
        Me.Label69.TabIndex = 153
        Me.Label69.Text = ")*E = "
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(63, 3)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(13, 16)
        Me.Label70.TabIndex = 145
        Me.Label70.Text = "("
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(106, 3)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 16)
        Me.Label71.TabIndex = 146
        Me.Label71.Text = ")*A + ("
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(190, 3)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(54, 16)
        Me.Label72.TabIndex = 147
        Me.Label72.Text = ")*B + ("
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(274, 3)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(55, 16)
        Me.Label73.TabIndex = 149
        Me.Label73.Text = ")*C + ("
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(359, 3)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(54, 16)
        Me.Label74.TabIndex = 150
        Me.Label74.Text = ")*D + ("
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(443, 3)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(48, 16)
        Me.Label75.TabIndex = 148
        Me.Label75.Text = ")*E = "
        '
        'pnlTaisho4
        '
        Me.pnlTaisho4.Controls.Add(Me.Label13)
        Me.pnlTaisho4.Controls.Add(Me.Label14)
        Me.pnlTaisho4.Controls.Add(Me.Label86)
        Me.pnlTaisho4.Controls.Add(Me.Label87)
        Me.pnlTaisho4.Controls.Add(Me.Label88)
        Me.pnlTaisho4.Controls.Add(Me.Label89)
        Me.pnlTaisho4.Controls.Add(Me.Label90)
        Me.pnlTaisho4.Controls.Add(Me.Label91)
        Me.pnlTaisho4.Controls.Add(Me.Label92)
        Me.pnlTaisho4.Controls.Add(Me.Label93)
        Me.pnlTaisho4.Controls.Add(Me.Label94)
        Me.pnlTaisho4.Controls.Add(Me.Label95)
        Me.pnlTaisho4.Controls.Add(Me.Label06)
        Me.pnlTaisho4.Controls.Add(Me.lblTaisyo4Sa)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4ARieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4BRieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4CRieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4DRieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4ERieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4AFurieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4BFurieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4CFurieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4DFurieki)
        Me.pnlTaisho4.Controls.Add(Me.TxtBoxTaisyo4EFurieki)
        Me.pnlTaisho4.Controls.Add(Me.lblTaisyo4Rieki)
        Me.pnlTaisho4.Controls.Add(Me.lblTaisyo4Furieki)
        Me.pnlTaisho4.Location = New System.Drawing.Point(3, 759)
        Me.pnlTaisho4.Name = "pnlTaisho4"
        Me.pnlTaisho4.Size = New System.Drawing.Size(710, 41)
        Me.pnlTaisho4.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(63, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 16)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "("
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(106, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 16)
        Me.Label14.TabIndex = 152
        Me.Label14.Text = ")*A + ("
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(190, 21)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(54, 16)
        Me.Label86.TabIndex = 154
        Me.Label86.Text = ")*B + ("
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(274, 21)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(55, 16)
        Me.Label87.TabIndex = 155
        Me.Label87.Text = ")*C + ("
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(359, 21)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(54, 16)
        Me.Label88.TabIndex = 156
        Me.Label88.Text = ")*D + ("
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(443, 21)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(48, 16)
        Me.Label89.TabIndex = 153
        Me.Label89.Text = ")*E = "
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(63, 3)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(13, 16)
        Me.Label90.TabIndex = 145
        Me.Label90.Text = "("
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(106, 3)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(54, 16)
        Me.Label91.TabIndex = 146
        Me.Label91.Text = ")*A + ("
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(190, 3)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(54, 16)
        Me.Label92.TabIndex = 147
        Me.Label92.Text = ")*B + ("
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(274, 3)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(55, 16)
        Me.Label93.TabIndex = 149
        Me.Label93.Text = ")*C + ("
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(359, 3)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(54, 16)
        Me.Label94.TabIndex = 150
        Me.Label94.Text = ")*D + ("
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(443, 3)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(48, 16)
        Me.Label95.TabIndex = 148
        Me.Label95.Text = ")*E = "
        '
        'pnlTaisho3
        '
        Me.pnlTaisho3.Controls.Add(Me.Label11)
        Me.pnlTaisho3.Controls.Add(Me.Label12)
        Me.pnlTaisho3.Controls.Add(Me.Label76)
        Me.pnlTaisho3.Controls.Add(Me.Label77)
        Me.pnlTaisho3.Controls.Add(Me.Label78)
        Me.pnlTaisho3.Controls.Add(Me.Label79)
        Me.pnlTaisho3.Controls.Add(Me.Label80)
        Me.pnlTaisho3.Controls.Add(Me.Label81)
        Me.pnlTaisho3.Controls.Add(Me.Label82)
        Me.pnlTaisho3.Controls.Add(Me.Label83)
        Me.pnlTaisho3.Controls.Add(Me.Label84)
        Me.pnlTaisho3.Controls.Add(Me.Label85)
        Me.pnlTaisho3.Controls.Add(Me.Label05)
        Me.pnlTaisho3.Controls.Add(Me.lblTaisyo3Sa)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3ARieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3BRieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3CRieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3DRieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3ERieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3AFurieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3BFurieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3CFurieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3DFurieki)
        Me.pnlTaisho3.Controls.Add(Me.TxtBoxTaisyo3EFurieki)
        Me.pnlTaisho3.Controls.Add(Me.lblTaisyo3Rieki)
        Me.pnlTaisho3.Controls.Add(Me.lblTaisyo3Furieki)
        Me.pnlTaisho3.Location = New System.Drawing.Point(3, 721)
        Me.pnlTaisho3.Name = "pnlTaisho3"
        Me.pnlTaisho3.Size = New System.Drawing.Size(710, 40)
        Me.pnlTaisho3.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(63, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 16)
        Me.Label11.TabIndex = 151
        Me.Label11.Text = "("
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(106, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 16)
        Me.Label12.TabIndex = 152
        Me.Label12.Text = ")*A + ("
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(190, 21)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(54, 16)
        Me.Label76.TabIndex = 154
        Me.Label76.Text = ")*B + ("
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(274, 21)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(55, 16)
        Me.Label77.TabIndex = 155
        Me.Label77.Text = ")*C + ("
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(359, 21)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(54, 16)
        Me.Label78.TabIndex = 156
        Me.Label78.Text = ")*D + ("
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(443, 21)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(48, 16)
        Me.Label79.TabIndex = 153
        Me.Label79.Text = ")*E = "
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(63, 3)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(13, 16)
        Me.Label80.TabIndex = 145
        Me.Label80.Text = "("
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(106, 3)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(54, 16)
        Me.Label81.TabIndex = 146
        Me.Label81.Text = ")*A + ("
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(190, 3)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(54, 16)
        Me.Label82.TabIndex = 147
        Me.Label82.Text = ")*B + ("
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(274, 3)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(55, 16)
        Me.Label83.TabIndex = 149
        Me.Label83.Text = ")*C + ("
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(359, 3)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(54, 16)
        Me.Label84.TabIndex = 150
        Me.Label84.Text = ")*D + ("
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(443, 3)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(48, 16)
        Me.Label85.TabIndex = 148
        Me.Label85.Text = ")*E = "
        '
        'pnlComment1
        '
        Me.pnlComment1.Controls.Add(Me.txtComment1A)
        Me.pnlComment1.Controls.Add(Me.Label5)
        Me.pnlComment1.Controls.Add(Me.Label4)
        Me.pnlComment1.Controls.Add(Me.Label3)
        Me.pnlComment1.Controls.Add(Me.Label2)
        Me.pnlComment1.Controls.Add(Me.txtComment1B)
        Me.pnlComment1.Controls.Add(Me.txtComment1C)
        Me.pnlComment1.Controls.Add(Me.txtComment1D)
        Me.pnlComment1.Controls.Add(Me.txtComment1E)
        Me.pnlComment1.Controls.Add(Me.Label1)
        Me.pnlComment1.Controls.Add(Me.PictureBox14)
        Me.pnlComment1.Location = New System.Drawing.Point(692, 129)
        Me.pnlComment1.Name = "pnlComment1"
        Me.pnlComment1.Size = New System.Drawing.Size(270, 120)
        Me.pnlComment1.TabIndex = 7
        '
        'pnlComment2
        '
        Me.pnlComment2.Controls.Add(Me.txtComment2A)
        Me.pnlComment2.Controls.Add(Me.Label7)
        Me.pnlComment2.Controls.Add(Me.Label8)
        Me.pnlComment2.Controls.Add(Me.Label9)
        Me.pnlComment2.Controls.Add(Me.Label21)
        Me.pnlComment2.Controls.Add(Me.txtComment2B)
        Me.pnlComment2.Controls.Add(Me.txtComment2C)
        Me.pnlComment2.Controls.Add(Me.txtComment2D)
        Me.pnlComment2.Controls.Add(Me.txtComment2E)
        Me.pnlComment2.Controls.Add(Me.Label22)
        Me.pnlComment2.Controls.Add(Me.PictureBox13)
        Me.pnlComment2.Location = New System.Drawing.Point(693, 250)
        Me.pnlComment2.Name = "pnlComment2"
        Me.pnlComment2.Size = New System.Drawing.Size(270, 118)
        Me.pnlComment2.TabIndex = 8
        '
        'txtComment2A
        '
        Me.txtComment2A.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment2A.Location = New System.Drawing.Point(22, 3)
        Me.txtComment2A.MaxLength = 100
        Me.txtComment2A.Name = "txtComment2A"
        Me.txtComment2A.Size = New System.Drawing.Size(240, 19)
        Me.txtComment2A.TabIndex = 116
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 12)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "Ａ"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 12)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "Ｂ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 12)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "Ｃ"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(2, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 12)
        Me.Label21.TabIndex = 115
        Me.Label21.Text = "Ｄ"
        '
        'txtComment2B
        '
        Me.txtComment2B.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment2B.Location = New System.Drawing.Point(22, 26)
        Me.txtComment2B.MaxLength = 100
        Me.txtComment2B.Name = "txtComment2B"
        Me.txtComment2B.Size = New System.Drawing.Size(240, 19)
        Me.txtComment2B.TabIndex = 117
        '
        'txtComment2C
        '
        Me.txtComment2C.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment2C.Location = New System.Drawing.Point(22, 49)
        Me.txtComment2C.MaxLength = 100
        Me.txtComment2C.Name = "txtComment2C"
        Me.txtComment2C.Size = New System.Drawing.Size(240, 19)
        Me.txtComment2C.TabIndex = 118
        '
        'txtComment2D
        '
        Me.txtComment2D.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment2D.Location = New System.Drawing.Point(22, 73)
        Me.txtComment2D.MaxLength = 100
        Me.txtComment2D.Name = "txtComment2D"
        Me.txtComment2D.Size = New System.Drawing.Size(240, 19)
        Me.txtComment2D.TabIndex = 119
        '
        'txtComment2E
        '
        Me.txtComment2E.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment2E.Location = New System.Drawing.Point(22, 97)
        Me.txtComment2E.MaxLength = 100
        Me.txtComment2E.Name = "txtComment2E"
        Me.txtComment2E.Size = New System.Drawing.Size(240, 19)
        Me.txtComment2E.TabIndex = 120
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(2, 101)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 12)
        Me.Label22.TabIndex = 121
        Me.Label22.Text = "Ｅ"
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Black
        Me.PictureBox13.Location = New System.Drawing.Point(-2, 1)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(265, 1)
        Me.PictureBox13.TabIndex = 123
        Me.PictureBox13.TabStop = False
        '
        'pnlComment3
        '
        Me.pnlComment3.Controls.Add(Me.txtComment3A)
        Me.pnlComment3.Controls.Add(Me.Label23)
        Me.pnlComment3.Controls.Add(Me.Label24)
        Me.pnlComment3.Controls.Add(Me.Label25)
        Me.pnlComment3.Controls.Add(Me.Label26)
        Me.pnlComment3.Controls.Add(Me.txtComment3B)
        Me.pnlComment3.Controls.Add(Me.txtComment3C)
        Me.pnlComment3.Controls.Add(Me.txtComment3D)
        Me.pnlComment3.Controls.Add(Me.txtComment3E)
        Me.pnlComment3.Controls.Add(Me.Label27)
        Me.pnlComment3.Controls.Add(Me.PictureBox15)
        Me.pnlComment3.Location = New System.Drawing.Point(693, 370)
        Me.pnlComment3.Name = "pnlComment3"
        Me.pnlComment3.Size = New System.Drawing.Size(270, 119)
        Me.pnlComment3.TabIndex = 9
        '
        'txtComment3A
        '
        Me.txtComment3A.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment3A.Location = New System.Drawing.Point(22, 3)
        Me.txtComment3A.MaxLength = 100
        Me.txtComment3A.Name = "txtComment3A"
        Me.txtComment3A.Size = New System.Drawing.Size(240, 19)
        Me.txtComment3A.TabIndex = 116
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(2, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 12)
        Me.Label23.TabIndex = 112
        Me.Label23.Text = "Ａ"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(2, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 12)
        Me.Label24.TabIndex = 113
        Me.Label24.Text = "Ｂ"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(2, 53)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 12)
        Me.Label25.TabIndex = 114
        Me.Label25.Text = "Ｃ"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(2, 77)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 12)
        Me.Label26.TabIndex = 115
        Me.Label26.Text = "Ｄ"
        '
        'txtComment3B
        '
        Me.txtComment3B.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment3B.Location = New System.Drawing.Point(22, 26)
        Me.txtComment3B.MaxLength = 100
        Me.txtComment3B.Name = "txtComment3B"
        Me.txtComment3B.Size = New System.Drawing.Size(240, 19)
        Me.txtComment3B.TabIndex = 117
        '
        'txtComment3C
        '
        Me.txtComment3C.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment3C.Location = New System.Drawing.Point(22, 49)
        Me.txtComment3C.MaxLength = 100
        Me.txtComment3C.Name = "txtComment3C"
        Me.txtComment3C.Size = New System.Drawing.Size(240, 19)
        Me.txtComment3C.TabIndex = 118
        '
        'txtComment3D
        '
        Me.txtComment3D.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment3D.Location = New System.Drawing.Point(22, 73)
        Me.txtComment3D.MaxLength = 100
        Me.txtComment3D.Name = "txtComment3D"
        Me.txtComment3D.Size = New System.Drawing.Size(240, 19)
        Me.txtComment3D.TabIndex = 119
        '
        'txtComment3E
        '
        Me.txtComment3E.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment3E.Location = New System.Drawing.Point(22, 97)
        Me.txtComment3E.MaxLength = 100
        Me.txtComment3E.Name = "txtComment3E"
        Me.txtComment3E.Size = New System.Drawing.Size(240, 19)
        Me.txtComment3E.TabIndex = 120
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(2, 101)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 12)
        Me.Label27.TabIndex = 121
        Me.Label27.Text = "Ｅ"
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Black
        Me.PictureBox15.Location = New System.Drawing.Point(-2, 1)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(265, 1)
        Me.PictureBox15.TabIndex = 123
        Me.PictureBox15.TabStop = False
        '
        'pnlComment4
        '
        Me.pnlComment4.Controls.Add(Me.txtComment4A)
        Me.pnlComment4.Controls.Add(Me.Label28)
        Me.pnlComment4.Controls.Add(Me.Label29)
        Me.pnlComment4.Controls.Add(Me.Label30)
        Me.pnlComment4.Controls.Add(Me.Label31)
        Me.pnlComment4.Controls.Add(Me.txtComment4B)
        Me.pnlComment4.Controls.Add(Me.txtComment4C)
        Me.pnlComment4.Controls.Add(Me.txtComment4D)
        Me.pnlComment4.Controls.Add(Me.txtComment4E)
        Me.pnlComment4.Controls.Add(Me.Label32)
        Me.pnlComment4.Controls.Add(Me.PictureBox16)
        Me.pnlComment4.Location = New System.Drawing.Point(693, 490)
        Me.pnlComment4.Name = "pnlComment4"
        Me.pnlComment4.Size = New System.Drawing.Size(270, 118)
        Me.pnlComment4.TabIndex = 10
        '
        'txtComment4A
        '
        Me.txtComment4A.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment4A.Location = New System.Drawing.Point(22, 3)
        Me.txtComment4A.MaxLength = 100
        Me.txtComment4A.Name = "txtComment4A"
        Me.txtComment4A.Size = New System.Drawing.Size(240, 19)
        Me.txtComment4A.TabIndex = 116
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(2, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 12)
        Me.Label28.TabIndex = 112
        Me.Label28.Text = "Ａ"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(2, 30)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 12)
        Me.Label29.TabIndex = 113
        Me.Label29.Text = "Ｂ"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(2, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 12)
        Me.Label30.TabIndex = 114
        Me.Label30.Text = "Ｃ"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(2, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 12)
        Me.Label31.TabIndex = 115
        Me.Label31.Text = "Ｄ"
        '
        'txtComment4B
        '
        Me.txtComment4B.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment4B.Location = New System.Drawing.Point(22, 26)
        Me.txtComment4B.MaxLength = 100
        Me.txtComment4B.Name = "txtComment4B"
        Me.txtComment4B.Size = New System.Drawing.Size(240, 19)
        Me.txtComment4B.TabIndex = 117
        '
        'txtComment4C
        '
        Me.txtComment4C.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment4C.Location = New System.Drawing.Point(22, 49)
        Me.txtComment4C.MaxLength = 100
        Me.txtComment4C.Name = "txtComment4C"
        Me.txtComment4C.Size = New System.Drawing.Size(240, 19)
        Me.txtComment4C.TabIndex = 118
        '
        'txtComment4D
        '
        Me.txtComment4D.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment4D.Location = New System.Drawing.Point(22, 73)
        Me.txtComment4D.MaxLength = 100
        Me.txtComment4D.Name = "txtComment4D"
        Me.txtComment4D.Size = New System.Drawing.Size(240, 19)
        Me.txtComment4D.TabIndex = 119
        '
        'txtComment4E
        '
        Me.txtComment4E.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComment4E.Location = New System.Drawing.Point(22, 97)
        Me.txtComment4E.MaxLength = 100
        Me.txtComment4E.Name = "txtComment4E"
        Me.txtComment4E.Size = New System.Drawing.Size(240, 19)
        Me.txtComment4E.TabIndex = 120
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(2, 101)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 12)
        Me.Label32.TabIndex = 121
        Me.Label32.Text = "Ｅ"
        '
        'PictureBox16
        '
        Me.PictureBox16.BackColor = System.Drawing.Color.Black
        Me.PictureBox16.Location = New System.Drawing.Point(-2, 1)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(265, 1)
        Me.PictureBox16.TabIndex = 123
        Me.PictureBox16.TabStop = False
        '
        'CmdBtnCopyForm
        '
        Me.CmdBtnCopyForm.Location = New System.Drawing.Point(744, 19)
        Me.CmdBtnCopyForm.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnCopyForm.Name = "CmdBtnCopyForm"
        Me.CmdBtnCopyForm.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnCopyForm.TabIndex = 122
        Me.CmdBtnCopyForm.Text = "帳票コピー"
        Me.CmdBtnCopyForm.UseVisualStyleBackColor = True
        Me.CmdBtnCopyForm.Visible = False
        '
        'picHMemoriS
        '
        Me.picHMemoriS.BackColor = System.Drawing.Color.Black
        Me.picHMemoriS.Location = New System.Drawing.Point(715, 56)
        Me.picHMemoriS.Name = "picHMemoriS"
        Me.picHMemoriS.Size = New System.Drawing.Size(6, 1)
        Me.picHMemoriS.TabIndex = 124
        Me.picHMemoriS.TabStop = False
        Me.picHMemoriS.Visible = False
        '
        'picHMemoriL
        '
        Me.picHMemoriL.BackColor = System.Drawing.Color.Black
        Me.picHMemoriL.Location = New System.Drawing.Point(709, 47)
        Me.picHMemoriL.Name = "picHMemoriL"
        Me.picHMemoriL.Size = New System.Drawing.Size(12, 1)
        Me.picHMemoriL.TabIndex = 123
        Me.picHMemoriL.TabStop = False
        Me.picHMemoriL.Visible = False
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Controls.Add(Me.pnlButton)
        Me.pnlMain.Controls.Add(Me.pnlSpd)
        Me.pnlMain.Controls.Add(Me.picHMemoriS)
        Me.pnlMain.Controls.Add(Me.Label01)
        Me.pnlMain.Controls.Add(Me.picHMemoriL)
        Me.pnlMain.Controls.Add(Me.CmdBtnCopyForm)
        Me.pnlMain.Controls.Add(Me.picVMemoriS)
        Me.pnlMain.Controls.Add(Me.pnlComment4)
        Me.pnlMain.Controls.Add(Me.pnlComment3)
        Me.pnlMain.Controls.Add(Me.lblComment)
        Me.pnlMain.Controls.Add(Me.pnlComment2)
        Me.pnlMain.Controls.Add(Me.picVMemoriL)
        Me.pnlMain.Controls.Add(Me.pnlComment1)
        Me.pnlMain.Controls.Add(Me.pnlShindanPerc)
        Me.pnlMain.Controls.Add(Me.pnlTaisho3)
        Me.pnlMain.Controls.Add(Me.pnlTaisho1)
        Me.pnlMain.Controls.Add(Me.pnlTaisho4)
        Me.pnlMain.Controls.Add(Me.pnlTaisho2)
        Me.pnlMain.Location = New System.Drawing.Point(17, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(986, 805)
        Me.pnlMain.TabIndex = 125
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.CmdBtnCancel)
        Me.pnlButton.Controls.Add(Me.CmdBtnEnd)
        Me.pnlButton.Controls.Add(Me.CmdBtnSave)
        Me.pnlButton.Controls.Add(Me.CmdBtnPrint)
        Me.pnlButton.Location = New System.Drawing.Point(811, 620)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(152, 179)
        Me.pnlButton.TabIndex = 11
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1006, 807)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "診療選択肢評価図描画システム[表編集画面]"
        CType(Me.FpSpdGraph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpdGraph1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVMemoriL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShikkanName.ResumeLayout(False)
        Me.pnlShikkanName.PerformLayout()
        Me.pnlSpd.ResumeLayout(False)
        Me.pnlSpd.PerformLayout()
        CType(Me.picVMemoriS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlShindanPerc.ResumeLayout(False)
        Me.pnlShindanPerc.PerformLayout()
        Me.pnlTaisho1.ResumeLayout(False)
        Me.pnlTaisho1.PerformLayout()
        Me.pnlTaisho2.ResumeLayout(False)
        Me.pnlTaisho2.PerformLayout()
        Me.pnlTaisho4.ResumeLayout(False)
        Me.pnlTaisho4.PerformLayout()
        Me.pnlTaisho3.ResumeLayout(False)
        Me.pnlTaisho3.PerformLayout()
        Me.pnlComment1.ResumeLayout(False)
        Me.pnlComment1.PerformLayout()
        Me.pnlComment2.ResumeLayout(False)
        Me.pnlComment2.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlComment3.ResumeLayout(False)
        Me.pnlComment3.PerformLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlComment4.ResumeLayout(False)
        Me.pnlComment4.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHMemoriS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHMemoriL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

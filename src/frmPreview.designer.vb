<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreview
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		IsInitializing = True
		'Windows フォーム デザイナで必要です。
		InitializeComponent()
		IsInitializing = False
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdClose As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'変更するには、Windows フォーム デザイナを使用してください。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.CrView1 = New Hos.CnView.CnView()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.pnlUnder = New System.Windows.Forms.Panel()
        Me.pnlUnder.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(95, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'CrView1
        '
        Me.CrView1.CausesValidation = False
        Me.CrView1.DocumentFileName = ""
        Me.CrView1.DocumentPath = ""
        Me.CrView1.DrawLevel = Hos.CnView.ConDrawLevel.DL_PAPER
        Me.CrView1.Flags = Hos.CnView.ConFlags.CNPF_DEFAULT
        Me.CrView1.FormFrameColor = System.Drawing.Color.Red
        Me.CrView1.HardwareOffsetColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CrView1.Location = New System.Drawing.Point(0, 0)
        Me.CrView1.Name = "CrView1"
        Me.CrView1.Page = -1
        Me.CrView1.PageTreeWidth = 128
        Me.CrView1.Password = ""
        Me.CrView1.PasswordCrypto = False
        Me.CrView1.PreviewAtDesignLayer = False
        Me.CrView1.PrintMode = Hos.CnView.ConPrintMode.PM_DESIGN
        Me.CrView1.ShowFormFrame = False
        Me.CrView1.ShowHardwareOffset = False
        Me.CrView1.ShowPageTree = False
        Me.CrView1.ShowStatusBar = True
        Me.CrView1.ShowToolBars = CType(7, Long)
        Me.CrView1.Size = New System.Drawing.Size(747, 494)
        Me.CrView1.TabIndex = 3
        Me.CrView1.Unit = Hos.CnView.ConUnit.CN_MM
        Me.CrView1.ViewScale = 100
        Me.CrView1.ViewScaleMode = Hos.CnView.ConScaleMode.SM_USERMODE
        Me.CrView1.WorkPath = ""
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(0, 4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(89, 24)
        Me.cmdPrint.TabIndex = 4
        Me.cmdPrint.Text = "印刷"
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.cmdPrint.Visible = False
        '
        'pnlUnder
        '
        Me.pnlUnder.Controls.Add(Me.cmdPrint)
        Me.pnlUnder.Controls.Add(Me.cmdClose)
        Me.pnlUnder.Location = New System.Drawing.Point(539, 494)
        Me.pnlUnder.Name = "pnlUnder"
        Me.pnlUnder.Size = New System.Drawing.Size(204, 30)
        Me.pnlUnder.TabIndex = 5
        '
        'frmPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(744, 526)
        Me.Controls.Add(Me.pnlUnder)
        Me.Controls.Add(Me.CrView1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmPreview"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "印刷プレビュー"
        Me.pnlUnder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents CrView1 As Hos.CnView.CnView
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Friend WithEvents pnlUnder As System.Windows.Forms.Panel
#End Region
End Class

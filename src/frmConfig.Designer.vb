<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CmdBtnSave = New System.Windows.Forms.Button()
        Me.CmdBtnPrinter = New System.Windows.Forms.Button()
        Me.CmdBtnBrowsePrinter = New System.Windows.Forms.Button()
        Me.CmdBtnFolder = New System.Windows.Forms.Button()
        Me.CmdBtnBrowseFolder = New System.Windows.Forms.Button()
        Me.TxtBoxPrinter = New System.Windows.Forms.TextBox()
        Me.TxtBoxFolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdBtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CmdBtnSave
        '
        Me.CmdBtnSave.Location = New System.Drawing.Point(563, 146)
        Me.CmdBtnSave.Name = "CmdBtnSave"
        Me.CmdBtnSave.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnSave.TabIndex = 51
        Me.CmdBtnSave.Text = "保存"
        Me.CmdBtnSave.UseVisualStyleBackColor = True
        '
        'CmdBtnPrinter
        '
        Me.CmdBtnPrinter.Location = New System.Drawing.Point(624, 54)
        Me.CmdBtnPrinter.Name = "CmdBtnPrinter"
        Me.CmdBtnPrinter.Size = New System.Drawing.Size(60, 32)
        Me.CmdBtnPrinter.TabIndex = 18
        Me.CmdBtnPrinter.Text = "設定"
        Me.CmdBtnPrinter.UseVisualStyleBackColor = True
        '
        'CmdBtnBrowsePrinter
        '
        Me.CmdBtnBrowsePrinter.Location = New System.Drawing.Point(563, 54)
        Me.CmdBtnBrowsePrinter.Name = "CmdBtnBrowsePrinter"
        Me.CmdBtnBrowsePrinter.Size = New System.Drawing.Size(60, 32)
        Me.CmdBtnBrowsePrinter.TabIndex = 17
        Me.CmdBtnBrowsePrinter.Text = "参照"
        Me.CmdBtnBrowsePrinter.UseVisualStyleBackColor = True
        '
        'CmdBtnFolder
        '
        Me.CmdBtnFolder.Location = New System.Drawing.Point(624, 13)
        Me.CmdBtnFolder.Name = "CmdBtnFolder"
        Me.CmdBtnFolder.Size = New System.Drawing.Size(60, 32)
        Me.CmdBtnFolder.TabIndex = 16
        Me.CmdBtnFolder.Text = "設定"
        Me.CmdBtnFolder.UseVisualStyleBackColor = True
        '
        'CmdBtnBrowseFolder
        '
        Me.CmdBtnBrowseFolder.Location = New System.Drawing.Point(563, 13)
        Me.CmdBtnBrowseFolder.Name = "CmdBtnBrowseFolder"
        Me.CmdBtnBrowseFolder.Size = New System.Drawing.Size(60, 32)
        Me.CmdBtnBrowseFolder.TabIndex = 15
        Me.CmdBtnBrowseFolder.Text = "参照"
        Me.CmdBtnBrowseFolder.UseVisualStyleBackColor = True
        '
        'TxtBoxPrinter
        '
        Me.TxtBoxPrinter.Location = New System.Drawing.Point(154, 58)
        Me.TxtBoxPrinter.Name = "TxtBoxPrinter"
        Me.TxtBoxPrinter.ReadOnly = True
        Me.TxtBoxPrinter.Size = New System.Drawing.Size(403, 23)
        Me.TxtBoxPrinter.TabIndex = 14
        '
        'TxtBoxFolder
        '
        Me.TxtBoxFolder.Location = New System.Drawing.Point(154, 17)
        Me.TxtBoxFolder.Name = "TxtBoxFolder"
        Me.TxtBoxFolder.ReadOnly = True
        Me.TxtBoxFolder.Size = New System.Drawing.Size(403, 23)
        Me.TxtBoxFolder.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "【印刷プリンター】"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "【データ保存場所】"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(138, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "環境設定画面"
        Me.Label1.Visible = False
        '
        'CmdBtnCancel
        '
        Me.CmdBtnCancel.Location = New System.Drawing.Point(563, 99)
        Me.CmdBtnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnCancel.Name = "CmdBtnCancel"
        Me.CmdBtnCancel.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnCancel.TabIndex = 50
        Me.CmdBtnCancel.Text = "キャンセル"
        Me.CmdBtnCancel.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(704, 202)
        Me.Controls.Add(Me.CmdBtnCancel)
        Me.Controls.Add(Me.CmdBtnSave)
        Me.Controls.Add(Me.CmdBtnPrinter)
        Me.Controls.Add(Me.CmdBtnBrowsePrinter)
        Me.Controls.Add(Me.CmdBtnFolder)
        Me.Controls.Add(Me.CmdBtnBrowseFolder)
        Me.Controls.Add(Me.TxtBoxPrinter)
        Me.Controls.Add(Me.TxtBoxFolder)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "診療選択肢評価図描画システム[環境設定画面]"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdBtnSave As System.Windows.Forms.Button
    Friend WithEvents CmdBtnPrinter As System.Windows.Forms.Button
    Friend WithEvents CmdBtnBrowsePrinter As System.Windows.Forms.Button
    Friend WithEvents CmdBtnFolder As System.Windows.Forms.Button
    Friend WithEvents CmdBtnBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents TxtBoxPrinter As System.Windows.Forms.TextBox
    Friend WithEvents TxtBoxFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdBtnCancel As System.Windows.Forms.Button

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.Label4 = New System.Windows.Forms.Label
        Me.CmdBtnEnd = New System.Windows.Forms.Button
        Me.CmdBtnConfig = New System.Windows.Forms.Button
        Me.CmdBtnNew = New System.Windows.Forms.Button
        Me.CmdBtnSelect = New System.Windows.Forms.Button
        Me.CmdBtnBrowse = New System.Windows.Forms.Button
        Me.TxtBoxFileName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 102)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(186, 16)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "【システム環境設定/変更】"
        '
        'CmdBtnEnd
        '
        Me.CmdBtnEnd.Location = New System.Drawing.Point(563, 149)
        Me.CmdBtnEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnEnd.Name = "CmdBtnEnd"
        Me.CmdBtnEnd.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnEnd.TabIndex = 18
        Me.CmdBtnEnd.Text = "終了"
        Me.CmdBtnEnd.UseVisualStyleBackColor = True
        '
        'CmdBtnConfig
        '
        Me.CmdBtnConfig.Location = New System.Drawing.Point(563, 102)
        Me.CmdBtnConfig.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnConfig.Name = "CmdBtnConfig"
        Me.CmdBtnConfig.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnConfig.TabIndex = 17
        Me.CmdBtnConfig.Text = "環境設定"
        Me.CmdBtnConfig.UseVisualStyleBackColor = True
        '
        'CmdBtnNew
        '
        Me.CmdBtnNew.Location = New System.Drawing.Point(563, 57)
        Me.CmdBtnNew.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnNew.Name = "CmdBtnNew"
        Me.CmdBtnNew.Size = New System.Drawing.Size(120, 32)
        Me.CmdBtnNew.TabIndex = 16
        Me.CmdBtnNew.Text = "新規作成"
        Me.CmdBtnNew.UseVisualStyleBackColor = True
        '
        'CmdBtnSelect
        '
        Me.CmdBtnSelect.Location = New System.Drawing.Point(623, 12)
        Me.CmdBtnSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnSelect.Name = "CmdBtnSelect"
        Me.CmdBtnSelect.Size = New System.Drawing.Size(60, 32)
        Me.CmdBtnSelect.TabIndex = 15
        Me.CmdBtnSelect.Text = "選択"
        Me.CmdBtnSelect.UseVisualStyleBackColor = True
        '
        'CmdBtnBrowse
        '
        Me.CmdBtnBrowse.Location = New System.Drawing.Point(563, 12)
        Me.CmdBtnBrowse.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBtnBrowse.Name = "CmdBtnBrowse"
        Me.CmdBtnBrowse.Size = New System.Drawing.Size(60, 32)
        Me.CmdBtnBrowse.TabIndex = 14
        Me.CmdBtnBrowse.Text = "参照"
        Me.CmdBtnBrowse.UseVisualStyleBackColor = True
        '
        'TxtBoxFileName
        '
        Me.TxtBoxFileName.Location = New System.Drawing.Point(196, 16)
        Me.TxtBoxFileName.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtBoxFileName.Name = "TxtBoxFileName"
        Me.TxtBoxFileName.ReadOnly = True
        Me.TxtBoxFileName.Size = New System.Drawing.Size(360, 23)
        Me.TxtBoxFileName.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 57)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "【新規表作成】"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 16)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "【既存データ参照/修正】"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(121, 149)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "初期画面"
        Me.Label1.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(704, 203)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmdBtnEnd)
        Me.Controls.Add(Me.CmdBtnConfig)
        Me.Controls.Add(Me.CmdBtnNew)
        Me.Controls.Add(Me.CmdBtnSelect)
        Me.Controls.Add(Me.CmdBtnBrowse)
        Me.Controls.Add(Me.TxtBoxFileName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "診療選択肢評価図描画システム[初期画面]"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmdBtnEnd As System.Windows.Forms.Button
    Friend WithEvents CmdBtnConfig As System.Windows.Forms.Button
    Friend WithEvents CmdBtnNew As System.Windows.Forms.Button
    Friend WithEvents CmdBtnSelect As System.Windows.Forms.Button
    Friend WithEvents CmdBtnBrowse As System.Windows.Forms.Button
    Friend WithEvents TxtBoxFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class

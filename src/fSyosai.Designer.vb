<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fSyosai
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
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbKousin = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmbSokudo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSyohinDel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(113, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 30)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "戻る"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 12)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "価格更新間隔："
        '
        'cmbKousin
        '
        Me.cmbKousin.FormattingEnabled = True
        Me.cmbKousin.Items.AddRange(New Object() {"円", "％"})
        Me.cmbKousin.Location = New System.Drawing.Point(111, 90)
        Me.cmbKousin.Name = "cmbKousin"
        Me.cmbKousin.Size = New System.Drawing.Size(95, 20)
        Me.cmbKousin.TabIndex = 2
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(26, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(79, 30)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmbSokudo
        '
        Me.cmbSokudo.FormattingEnabled = True
        Me.cmbSokudo.Items.AddRange(New Object() {"円", "％"})
        Me.cmbSokudo.Location = New System.Drawing.Point(111, 123)
        Me.cmbSokudo.Name = "cmbSokudo"
        Me.cmbSokudo.Size = New System.Drawing.Size(95, 20)
        Me.cmbSokudo.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "回線速度："
        '
        'btnSyohinDel
        '
        Me.btnSyohinDel.Location = New System.Drawing.Point(24, 194)
        Me.btnSyohinDel.Name = "btnSyohinDel"
        Me.btnSyohinDel.Size = New System.Drawing.Size(105, 30)
        Me.btnSyohinDel.TabIndex = 16
        Me.btnSyohinDel.Text = "商品データ全削除"
        Me.btnSyohinDel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 227)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(422, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "当システムに保存されている商品データを全削除します。削除後はシステムが終了します。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 262)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(351, 12)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "・商品データの個別の価格をリセット(全ての商品が全体設定の共通価格)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 278)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(238, 12)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "・更新対象有り無しをリセット(全て更新対象有り)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(335, 12)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "又、次回の実行時にはアマゾンから最新の商品データが取得されます。"
        '
        'fSyosai
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 408)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSyohinDel)
        Me.Controls.Add(Me.cmbSokudo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmbKousin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "fSyosai"
        Me.Text = "詳細設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbKousin As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmbSokudo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSyohinDel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fMain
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdGetSyohin = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.アカウントSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.更新価格KToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.詳細設定GToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ログToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.gvMain = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TimerGo = New System.Windows.Forms.Timer(Me.components)
        Me.chkKakakuUpdate = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblDummy = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.gvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdGetSyohin
        '
        Me.cmdGetSyohin.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGetSyohin.Location = New System.Drawing.Point(11, 35)
        Me.cmdGetSyohin.Name = "cmdGetSyohin"
        Me.cmdGetSyohin.Size = New System.Drawing.Size(108, 30)
        Me.cmdGetSyohin.TabIndex = 0
        Me.cmdGetSyohin.Text = "価格更新"
        Me.cmdGetSyohin.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.アカウントSToolStripMenuItem, Me.更新価格KToolStripMenuItem, Me.詳細設定GToolStripMenuItem1, Me.ログToolStripMenuItem, Me.ヘルプHToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'アカウントSToolStripMenuItem
        '
        Me.アカウントSToolStripMenuItem.Name = "アカウントSToolStripMenuItem"
        Me.アカウントSToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.アカウントSToolStripMenuItem.Text = "アカウント"
        '
        '更新価格KToolStripMenuItem
        '
        Me.更新価格KToolStripMenuItem.Name = "更新価格KToolStripMenuItem"
        Me.更新価格KToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.更新価格KToolStripMenuItem.Text = "更新価格"
        '
        '詳細設定GToolStripMenuItem1
        '
        Me.詳細設定GToolStripMenuItem1.Name = "詳細設定GToolStripMenuItem1"
        Me.詳細設定GToolStripMenuItem1.Size = New System.Drawing.Size(65, 20)
        Me.詳細設定GToolStripMenuItem1.Text = "詳細設定"
        '
        'ログToolStripMenuItem
        '
        Me.ログToolStripMenuItem.Name = "ログToolStripMenuItem"
        Me.ログToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.ログToolStripMenuItem.Text = "ログ"
        '
        'ヘルプHToolStripMenuItem
        '
        Me.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem"
        Me.ヘルプHToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ヘルプHToolStripMenuItem.Text = "ヘルプ"
        '
        'cmdEnd
        '
        Me.cmdEnd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnd.Location = New System.Drawing.Point(235, 35)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(106, 30)
        Me.cmdEnd.TabIndex = 3
        Me.cmdEnd.Text = "終了"
        Me.cmdEnd.UseVisualStyleBackColor = False
        '
        'gvMain
        '
        Me.gvMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvMain.Location = New System.Drawing.Point(12, 71)
        Me.gvMain.Name = "gvMain"
        Me.gvMain.RowTemplate.Height = 21
        Me.gvMain.Size = New System.Drawing.Size(968, 587)
        Me.gvMain.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Location = New System.Drawing.Point(550, 35)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "ログイン"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'TimerGo
        '
        Me.TimerGo.Interval = 15000
        '
        'chkKakakuUpdate
        '
        Me.chkKakakuUpdate.AutoSize = True
        Me.chkKakakuUpdate.Location = New System.Drawing.Point(347, 49)
        Me.chkKakakuUpdate.Name = "chkKakakuUpdate"
        Me.chkKakakuUpdate.Size = New System.Drawing.Size(96, 16)
        Me.chkKakakuUpdate.TabIndex = 6
        Me.chkKakakuUpdate.Text = "自動価格更新"
        Me.chkKakakuUpdate.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Blue
        Me.lblStatus.Location = New System.Drawing.Point(345, 31)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(55, 12)
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.Text = "メッセージ"
        '
        'lblDummy
        '
        Me.lblDummy.AutoSize = True
        Me.lblDummy.Location = New System.Drawing.Point(-2, 24)
        Me.lblDummy.Name = "lblDummy"
        Me.lblDummy.Size = New System.Drawing.Size(59, 12)
        Me.lblDummy.TabIndex = 9
        Me.lblDummy.Text = "ダミーラベル"
        Me.lblDummy.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Location = New System.Drawing.Point(125, 35)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(104, 30)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'fMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 670)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblDummy)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.chkKakakuUpdate)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.gvMain)
        Me.Controls.Add(Me.cmdEnd)
        Me.Controls.Add(Me.cmdGetSyohin)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "fMain"
        Me.Text = "メイン"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.gvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdGetSyohin As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
    Friend WithEvents gvMain As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents アカウントSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerGo As System.Windows.Forms.Timer
    Friend WithEvents chkKakakuUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents 更新価格KToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 詳細設定GToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblDummy As System.Windows.Forms.Label
    Friend WithEvents ヘルプHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ログToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class

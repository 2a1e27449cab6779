<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fKakakuSet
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtKotei = New System.Windows.Forms.TextBox()
        Me.rdoKyotu = New System.Windows.Forms.RadioButton()
        Me.rdoKotei = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoHendo = New System.Windows.Forms.RadioButton()
        Me.lblLowYen = New System.Windows.Forms.Label()
        Me.lblHighGlobal = New System.Windows.Forms.Label()
        Me.lblKoteiYen = New System.Windows.Forms.Label()
        Me.txtLow = New System.Windows.Forms.TextBox()
        Me.lblHighGlobalYen = New System.Windows.Forms.Label()
        Me.lblHigh = New System.Windows.Forms.Label()
        Me.lblHighYen = New System.Windows.Forms.Label()
        Me.lblKoteiGlobalYen = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblKotei = New System.Windows.Forms.Label()
        Me.txtHigh = New System.Windows.Forms.TextBox()
        Me.lblLowGlobal = New System.Windows.Forms.Label()
        Me.lblLow = New System.Windows.Forms.Label()
        Me.GrpKyotu = New System.Windows.Forms.GroupBox()
        Me.grpKobetu = New System.Windows.Forms.GroupBox()
        Me.lblGlobalLow = New System.Windows.Forms.Label()
        Me.lblGlobalHigh = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.GrpKyotu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(28, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(95, 30)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(142, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(95, 30)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "戻る"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtKotei)
        Me.Panel1.Controls.Add(Me.rdoKyotu)
        Me.Panel1.Controls.Add(Me.rdoKotei)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rdoHendo)
        Me.Panel1.Controls.Add(Me.lblLowYen)
        Me.Panel1.Controls.Add(Me.lblHighGlobal)
        Me.Panel1.Controls.Add(Me.lblKoteiYen)
        Me.Panel1.Controls.Add(Me.txtLow)
        Me.Panel1.Controls.Add(Me.lblHigh)
        Me.Panel1.Controls.Add(Me.lblHighYen)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblKotei)
        Me.Panel1.Controls.Add(Me.txtHigh)
        Me.Panel1.Controls.Add(Me.lblLowGlobal)
        Me.Panel1.Controls.Add(Me.lblLow)
        Me.Panel1.Controls.Add(Me.GrpKyotu)
        Me.Panel1.Controls.Add(Me.grpKobetu)
        Me.Panel1.Location = New System.Drawing.Point(12, 66)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(477, 230)
        Me.Panel1.TabIndex = 24
        '
        'txtKotei
        '
        Me.txtKotei.Location = New System.Drawing.Point(159, 126)
        Me.txtKotei.MaxLength = 10
        Me.txtKotei.Name = "txtKotei"
        Me.txtKotei.Size = New System.Drawing.Size(90, 19)
        Me.txtKotei.TabIndex = 4
        '
        'rdoKyotu
        '
        Me.rdoKyotu.AutoSize = True
        Me.rdoKyotu.Location = New System.Drawing.Point(40, 42)
        Me.rdoKyotu.Name = "rdoKyotu"
        Me.rdoKyotu.Size = New System.Drawing.Size(71, 16)
        Me.rdoKyotu.TabIndex = 0
        Me.rdoKyotu.TabStop = True
        Me.rdoKyotu.Text = "共通価格"
        Me.rdoKyotu.UseVisualStyleBackColor = True
        '
        'rdoKotei
        '
        Me.rdoKotei.AutoSize = True
        Me.rdoKotei.Location = New System.Drawing.Point(40, 129)
        Me.rdoKotei.Name = "rdoKotei"
        Me.rdoKotei.Size = New System.Drawing.Size(71, 16)
        Me.rdoKotei.TabIndex = 3
        Me.rdoKotei.TabStop = True
        Me.rdoKotei.Text = "固定価格"
        Me.rdoKotei.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(273, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "～"
        '
        'rdoHendo
        '
        Me.rdoHendo.AutoSize = True
        Me.rdoHendo.Location = New System.Drawing.Point(40, 168)
        Me.rdoHendo.Name = "rdoHendo"
        Me.rdoHendo.Size = New System.Drawing.Size(71, 16)
        Me.rdoHendo.TabIndex = 5
        Me.rdoHendo.TabStop = True
        Me.rdoHendo.Text = "変動価格"
        Me.rdoHendo.UseVisualStyleBackColor = True
        '
        'lblLowYen
        '
        Me.lblLowYen.AutoSize = True
        Me.lblLowYen.Location = New System.Drawing.Point(252, 169)
        Me.lblLowYen.Name = "lblLowYen"
        Me.lblLowYen.Size = New System.Drawing.Size(17, 12)
        Me.lblLowYen.TabIndex = 12
        Me.lblLowYen.Text = "円"
        '
        'lblHighGlobal
        '
        Me.lblHighGlobal.AutoSize = True
        Me.lblHighGlobal.Location = New System.Drawing.Point(296, 45)
        Me.lblHighGlobal.Name = "lblHighGlobal"
        Me.lblHighGlobal.Size = New System.Drawing.Size(29, 12)
        Me.lblHighGlobal.TabIndex = 29
        Me.lblHighGlobal.Text = "上限"
        '
        'lblKoteiYen
        '
        Me.lblKoteiYen.AutoSize = True
        Me.lblKoteiYen.Location = New System.Drawing.Point(252, 131)
        Me.lblKoteiYen.Name = "lblKoteiYen"
        Me.lblKoteiYen.Size = New System.Drawing.Size(17, 12)
        Me.lblKoteiYen.TabIndex = 20
        Me.lblKoteiYen.Text = "円"
        '
        'txtLow
        '
        Me.txtLow.Location = New System.Drawing.Point(159, 165)
        Me.txtLow.MaxLength = 10
        Me.txtLow.Name = "txtLow"
        Me.txtLow.Size = New System.Drawing.Size(90, 19)
        Me.txtLow.TabIndex = 6
        '
        'lblHighGlobalYen
        '
        Me.lblHighGlobalYen.AutoSize = True
        Me.lblHighGlobalYen.Location = New System.Drawing.Point(390, 32)
        Me.lblHighGlobalYen.Name = "lblHighGlobalYen"
        Me.lblHighGlobalYen.Size = New System.Drawing.Size(17, 12)
        Me.lblHighGlobalYen.TabIndex = 27
        Me.lblHighGlobalYen.Text = "円"
        '
        'lblHigh
        '
        Me.lblHigh.AutoSize = True
        Me.lblHigh.Location = New System.Drawing.Point(296, 169)
        Me.lblHigh.Name = "lblHigh"
        Me.lblHigh.Size = New System.Drawing.Size(29, 12)
        Me.lblHigh.TabIndex = 15
        Me.lblHigh.Text = "上限"
        '
        'lblHighYen
        '
        Me.lblHighYen.AutoSize = True
        Me.lblHighYen.Location = New System.Drawing.Point(421, 169)
        Me.lblHighYen.Name = "lblHighYen"
        Me.lblHighYen.Size = New System.Drawing.Size(17, 12)
        Me.lblHighYen.TabIndex = 13
        Me.lblHighYen.Text = "円"
        '
        'lblKoteiGlobalYen
        '
        Me.lblKoteiGlobalYen.AutoSize = True
        Me.lblKoteiGlobalYen.Location = New System.Drawing.Point(219, 32)
        Me.lblKoteiGlobalYen.Name = "lblKoteiGlobalYen"
        Me.lblKoteiGlobalYen.Size = New System.Drawing.Size(17, 12)
        Me.lblKoteiGlobalYen.TabIndex = 26
        Me.lblKoteiGlobalYen.Text = "円"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(270, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "～"
        '
        'lblKotei
        '
        Me.lblKotei.AutoSize = True
        Me.lblKotei.Location = New System.Drawing.Point(128, 131)
        Me.lblKotei.Name = "lblKotei"
        Me.lblKotei.Size = New System.Drawing.Size(29, 12)
        Me.lblKotei.TabIndex = 19
        Me.lblKotei.Text = "一定"
        '
        'txtHigh
        '
        Me.txtHigh.Location = New System.Drawing.Point(328, 165)
        Me.txtHigh.MaxLength = 10
        Me.txtHigh.Name = "txtHigh"
        Me.txtHigh.Size = New System.Drawing.Size(90, 19)
        Me.txtHigh.TabIndex = 7
        '
        'lblLowGlobal
        '
        Me.lblLowGlobal.AutoSize = True
        Me.lblLowGlobal.Location = New System.Drawing.Point(128, 45)
        Me.lblLowGlobal.Name = "lblLowGlobal"
        Me.lblLowGlobal.Size = New System.Drawing.Size(29, 12)
        Me.lblLowGlobal.TabIndex = 28
        Me.lblLowGlobal.Text = "下限"
        '
        'lblLow
        '
        Me.lblLow.AutoSize = True
        Me.lblLow.Location = New System.Drawing.Point(128, 169)
        Me.lblLow.Name = "lblLow"
        Me.lblLow.Size = New System.Drawing.Size(29, 12)
        Me.lblLow.TabIndex = 14
        Me.lblLow.Text = "下限"
        '
        'GrpKyotu
        '
        Me.GrpKyotu.Controls.Add(Me.lblGlobalHigh)
        Me.GrpKyotu.Controls.Add(Me.lblGlobalLow)
        Me.GrpKyotu.Controls.Add(Me.lblHighGlobalYen)
        Me.GrpKyotu.Controls.Add(Me.lblKoteiGlobalYen)
        Me.GrpKyotu.Location = New System.Drawing.Point(19, 13)
        Me.GrpKyotu.Name = "GrpKyotu"
        Me.GrpKyotu.Size = New System.Drawing.Size(446, 70)
        Me.GrpKyotu.TabIndex = 21
        Me.GrpKyotu.TabStop = False
        Me.GrpKyotu.Text = "全体設定"
        '
        'grpKobetu
        '
        Me.grpKobetu.Location = New System.Drawing.Point(19, 98)
        Me.grpKobetu.Name = "grpKobetu"
        Me.grpKobetu.Size = New System.Drawing.Size(446, 113)
        Me.grpKobetu.TabIndex = 22
        Me.grpKobetu.TabStop = False
        Me.grpKobetu.Text = "個別設定"
        '
        'lblGlobalLow
        '
        Me.lblGlobalLow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGlobalLow.Location = New System.Drawing.Point(144, 32)
        Me.lblGlobalLow.Name = "lblGlobalLow"
        Me.lblGlobalLow.Size = New System.Drawing.Size(69, 13)
        Me.lblGlobalLow.TabIndex = 25
        Me.lblGlobalLow.Text = "lblGlobalLow"
        Me.lblGlobalLow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGlobalHigh
        '
        Me.lblGlobalHigh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGlobalHigh.Location = New System.Drawing.Point(312, 32)
        Me.lblGlobalHigh.Name = "lblGlobalHigh"
        Me.lblGlobalHigh.Size = New System.Drawing.Size(72, 12)
        Me.lblGlobalHigh.TabIndex = 26
        Me.lblGlobalHigh.Text = "lblGlobalHigh"
        Me.lblGlobalHigh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fKakakuSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 316)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Name = "fKakakuSet"
        Me.Text = "価格設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GrpKyotu.ResumeLayout(False)
        Me.GrpKyotu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtKotei As System.Windows.Forms.TextBox
    Friend WithEvents rdoKyotu As System.Windows.Forms.RadioButton
    Friend WithEvents rdoKotei As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoHendo As System.Windows.Forms.RadioButton
    Friend WithEvents lblLowYen As System.Windows.Forms.Label
    Friend WithEvents lblHighGlobal As System.Windows.Forms.Label
    Friend WithEvents lblKoteiYen As System.Windows.Forms.Label
    Friend WithEvents txtLow As System.Windows.Forms.TextBox
    Friend WithEvents lblHighGlobalYen As System.Windows.Forms.Label
    Friend WithEvents lblHigh As System.Windows.Forms.Label
    Friend WithEvents lblHighYen As System.Windows.Forms.Label
    Friend WithEvents lblKoteiGlobalYen As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblKotei As System.Windows.Forms.Label
    Friend WithEvents txtHigh As System.Windows.Forms.TextBox
    Friend WithEvents lblLowGlobal As System.Windows.Forms.Label
    Friend WithEvents lblLow As System.Windows.Forms.Label
    Friend WithEvents GrpKyotu As System.Windows.Forms.GroupBox
    Friend WithEvents grpKobetu As System.Windows.Forms.GroupBox
    Friend WithEvents lblGlobalHigh As System.Windows.Forms.Label
    Friend WithEvents lblGlobalLow As System.Windows.Forms.Label
End Class

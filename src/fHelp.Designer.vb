<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fHelp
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
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblEMail = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTakenFlg = New System.Windows.Forms.Label
        Me.lblLicenseDate = New System.Windows.Forms.Label
        Me.txtLicenseKey = New System.Windows.Forms.TextBox
        Me.lnkLicense = New System.Windows.Forms.LinkLabel
        Me.lnkHomePage = New System.Windows.Forms.LinkLabel
        Me.GrpKyotu = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbLicense = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFName = New System.Windows.Forms.TextBox
        Me.btnLicense = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblHighGlobalYen = New System.Windows.Forms.Label
        Me.GrpKyotu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(26, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(92, 30)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "戻る"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblEMail
        '
        Me.lblEMail.AutoSize = True
        Me.lblEMail.Location = New System.Drawing.Point(42, 129)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(76, 12)
        Me.lblEMail.TabIndex = 8
        Me.lblEMail.Text = "ライセンスキー："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(83, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "区分："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "ライセンス有効期限："
        '
        'lblTakenFlg
        '
        Me.lblTakenFlg.AutoSize = True
        Me.lblTakenFlg.Location = New System.Drawing.Point(124, 85)
        Me.lblTakenFlg.Name = "lblTakenFlg"
        Me.lblTakenFlg.Size = New System.Drawing.Size(64, 12)
        Me.lblTakenFlg.TabIndex = 12
        Me.lblTakenFlg.Text = "lblTakenFlg"
        '
        'lblLicenseDate
        '
        Me.lblLicenseDate.AutoSize = True
        Me.lblLicenseDate.Location = New System.Drawing.Point(124, 107)
        Me.lblLicenseDate.Name = "lblLicenseDate"
        Me.lblLicenseDate.Size = New System.Drawing.Size(80, 12)
        Me.lblLicenseDate.TabIndex = 13
        Me.lblLicenseDate.Text = "lblLicenseDate"
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.Location = New System.Drawing.Point(124, 126)
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.Size = New System.Drawing.Size(92, 19)
        Me.txtLicenseKey.TabIndex = 14
        '
        'lnkLicense
        '
        Me.lnkLicense.AutoSize = True
        Me.lnkLicense.Location = New System.Drawing.Point(233, 129)
        Me.lnkLicense.Name = "lnkLicense"
        Me.lnkLicense.Size = New System.Drawing.Size(111, 12)
        Me.lnkLicense.TabIndex = 15
        Me.lnkLicense.TabStop = True
        Me.lnkLicense.Text = "ライセンス認証について"
        '
        'lnkHomePage
        '
        Me.lnkHomePage.AutoSize = True
        Me.lnkHomePage.Location = New System.Drawing.Point(24, 59)
        Me.lnkHomePage.Name = "lnkHomePage"
        Me.lnkHomePage.Size = New System.Drawing.Size(156, 12)
        Me.lnkHomePage.TabIndex = 16
        Me.lnkHomePage.TabStop = True
        Me.lnkHomePage.Text = "「誰でも自動改定」ホームページ"
        '
        'GrpKyotu
        '
        Me.GrpKyotu.Controls.Add(Me.Label7)
        Me.GrpKyotu.Controls.Add(Me.Label6)
        Me.GrpKyotu.Controls.Add(Me.cmbLicense)
        Me.GrpKyotu.Controls.Add(Me.Label5)
        Me.GrpKyotu.Controls.Add(Me.Label4)
        Me.GrpKyotu.Controls.Add(Me.txtFName)
        Me.GrpKyotu.Controls.Add(Me.btnLicense)
        Me.GrpKyotu.Controls.Add(Me.Label1)
        Me.GrpKyotu.Controls.Add(Me.lblHighGlobalYen)
        Me.GrpKyotu.Location = New System.Drawing.Point(12, 175)
        Me.GrpKyotu.Name = "GrpKyotu"
        Me.GrpKyotu.Size = New System.Drawing.Size(588, 187)
        Me.GrpKyotu.TabIndex = 22
        Me.GrpKyotu.TabStop = False
        Me.GrpKyotu.Text = "ライセンス認証"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(12, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(563, 12)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "注意：体験版の残り日数などのライセンス残日数はプラスされません。ライセンス認証が切れてからボタンを押してください。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(104, 121)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(292, 12)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "のライセンス認証料の振込みが終わりましたので認証します→"
        '
        'cmbLicense
        '
        Me.cmbLicense.FormattingEnabled = True
        Me.cmbLicense.Location = New System.Drawing.Point(16, 115)
        Me.cmbLicense.Name = "cmbLicense"
        Me.cmbLicense.Size = New System.Drawing.Size(83, 20)
        Me.cmbLicense.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(173, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(407, 12)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "＊フルネームでなくて、個人情報保護の観点から氏名、又は名前だけでお願いします。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "振込者名："
        '
        'txtFName
        '
        Me.txtFName.Location = New System.Drawing.Point(75, 80)
        Me.txtFName.Name = "txtFName"
        Me.txtFName.Size = New System.Drawing.Size(92, 19)
        Me.txtFName.TabIndex = 23
        '
        'btnLicense
        '
        Me.btnLicense.Location = New System.Drawing.Point(402, 109)
        Me.btnLicense.Name = "btnLicense"
        Me.btnLicense.Size = New System.Drawing.Size(92, 30)
        Me.btnLicense.TabIndex = 23
        Me.btnLicense.Text = "認証"
        Me.btnLicense.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 12)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "認証ボタンを押した後にすぐに当ソフトが使用できるようになります。"
        '
        'lblHighGlobalYen
        '
        Me.lblHighGlobalYen.AutoSize = True
        Me.lblHighGlobalYen.Location = New System.Drawing.Point(12, 26)
        Me.lblHighGlobalYen.Name = "lblHighGlobalYen"
        Me.lblHighGlobalYen.Size = New System.Drawing.Size(324, 12)
        Me.lblHighGlobalYen.TabIndex = 27
        Me.lblHighGlobalYen.Text = "下記のボタンはライセンス料の振込みが終わりましたら押してください。"
        '
        'fHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 374)
        Me.Controls.Add(Me.GrpKyotu)
        Me.Controls.Add(Me.lnkHomePage)
        Me.Controls.Add(Me.lnkLicense)
        Me.Controls.Add(Me.txtLicenseKey)
        Me.Controls.Add(Me.lblLicenseDate)
        Me.Controls.Add(Me.lblTakenFlg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEMail)
        Me.Controls.Add(Me.cmdCancel)
        Me.Name = "fHelp"
        Me.Text = "ヘルプ"
        Me.GrpKyotu.ResumeLayout(False)
        Me.GrpKyotu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTakenFlg As System.Windows.Forms.Label
    Friend WithEvents lblLicenseDate As System.Windows.Forms.Label
    Friend WithEvents txtLicenseKey As System.Windows.Forms.TextBox
    Friend WithEvents lnkLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkHomePage As System.Windows.Forms.LinkLabel
    Friend WithEvents GrpKyotu As System.Windows.Forms.GroupBox
    Friend WithEvents lblHighGlobalYen As System.Windows.Forms.Label
    Friend WithEvents btnLicense As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbLicense As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fKakakuUpdate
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
        Me.cmdSave = New System.Windows.Forms.Button
        Me.tabSet1 = New System.Windows.Forms.TabPage
        Me.lblHighGlobal = New System.Windows.Forms.Label
        Me.txtGlobalLow = New System.Windows.Forms.TextBox
        Me.lblHighGlobalYen = New System.Windows.Forms.Label
        Me.lblKoteiGlobalYen = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblLowGlobal = New System.Windows.Forms.Label
        Me.txtGlobalHigh = New System.Windows.Forms.TextBox
        Me.GrpKyotu = New System.Windows.Forms.GroupBox
        Me.grp4 = New System.Windows.Forms.GroupBox
        Me.cmb134_3 = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmb134_2 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txt134_1 = New System.Windows.Forms.TextBox
        Me.cmb133_3 = New System.Windows.Forms.ComboBox
        Me.cmb133_2 = New System.Windows.Forms.ComboBox
        Me.txt133_1 = New System.Windows.Forms.TextBox
        Me.cmb132_3 = New System.Windows.Forms.ComboBox
        Me.cmb132_2 = New System.Windows.Forms.ComboBox
        Me.txt132_1 = New System.Windows.Forms.TextBox
        Me.cmb131_3 = New System.Windows.Forms.ComboBox
        Me.cmb131_2 = New System.Windows.Forms.ComboBox
        Me.txt131_1 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmb130_3 = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmb130_2 = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txt130_1 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.grp3 = New System.Windows.Forms.GroupBox
        Me.cmb124_3 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmb124_2 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt124_1 = New System.Windows.Forms.TextBox
        Me.cmb123_3 = New System.Windows.Forms.ComboBox
        Me.cmb123_2 = New System.Windows.Forms.ComboBox
        Me.txt123_1 = New System.Windows.Forms.TextBox
        Me.cmb122_3 = New System.Windows.Forms.ComboBox
        Me.cmb122_2 = New System.Windows.Forms.ComboBox
        Me.txt122_1 = New System.Windows.Forms.TextBox
        Me.cmb121_3 = New System.Windows.Forms.ComboBox
        Me.cmb121_2 = New System.Windows.Forms.ComboBox
        Me.txt121_1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmb120_3 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmb120_2 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txt120_1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.grp2 = New System.Windows.Forms.GroupBox
        Me.cmb114_3 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmb114_2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt114_1 = New System.Windows.Forms.TextBox
        Me.cmb113_3 = New System.Windows.Forms.ComboBox
        Me.cmb113_2 = New System.Windows.Forms.ComboBox
        Me.txt113_1 = New System.Windows.Forms.TextBox
        Me.cmb112_3 = New System.Windows.Forms.ComboBox
        Me.cmb112_2 = New System.Windows.Forms.ComboBox
        Me.txt112_1 = New System.Windows.Forms.TextBox
        Me.cmb111_3 = New System.Windows.Forms.ComboBox
        Me.cmb111_2 = New System.Windows.Forms.ComboBox
        Me.txt111_1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmb110_3 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmb110_2 = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt110_1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.grp1 = New System.Windows.Forms.GroupBox
        Me.cmb104_3 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmb104_2 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt104_1 = New System.Windows.Forms.TextBox
        Me.cmb103_3 = New System.Windows.Forms.ComboBox
        Me.cmb103_2 = New System.Windows.Forms.ComboBox
        Me.txt103_1 = New System.Windows.Forms.TextBox
        Me.cmb102_3 = New System.Windows.Forms.ComboBox
        Me.cmb102_2 = New System.Windows.Forms.ComboBox
        Me.txt102_1 = New System.Windows.Forms.TextBox
        Me.cmb101_3 = New System.Windows.Forms.ComboBox
        Me.cmb101_2 = New System.Windows.Forms.ComboBox
        Me.txt101_1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb100_3 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb100_2 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt100_1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.tabUpdate = New System.Windows.Forms.TabControl
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmb144_3 = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmb144_2 = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.txt144_1 = New System.Windows.Forms.TextBox
        Me.cmb143_3 = New System.Windows.Forms.ComboBox
        Me.cmb143_2 = New System.Windows.Forms.ComboBox
        Me.txt143_1 = New System.Windows.Forms.TextBox
        Me.cmb142_3 = New System.Windows.Forms.ComboBox
        Me.cmb142_2 = New System.Windows.Forms.ComboBox
        Me.txt142_1 = New System.Windows.Forms.TextBox
        Me.cmb141_3 = New System.Windows.Forms.ComboBox
        Me.cmb141_2 = New System.Windows.Forms.ComboBox
        Me.txt141_1 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmb140_3 = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cmb140_2 = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txt140_1 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.tabSet1.SuspendLayout()
        Me.grp4.SuspendLayout()
        Me.grp3.SuspendLayout()
        Me.grp2.SuspendLayout()
        Me.grp1.SuspendLayout()
        Me.tabUpdate.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(116, 6)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(79, 30)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "戻る"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(31, 6)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(79, 30)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'tabSet1
        '
        Me.tabSet1.Controls.Add(Me.GroupBox1)
        Me.tabSet1.Controls.Add(Me.lblHighGlobal)
        Me.tabSet1.Controls.Add(Me.txtGlobalLow)
        Me.tabSet1.Controls.Add(Me.lblHighGlobalYen)
        Me.tabSet1.Controls.Add(Me.lblKoteiGlobalYen)
        Me.tabSet1.Controls.Add(Me.Label34)
        Me.tabSet1.Controls.Add(Me.lblLowGlobal)
        Me.tabSet1.Controls.Add(Me.txtGlobalHigh)
        Me.tabSet1.Controls.Add(Me.GrpKyotu)
        Me.tabSet1.Controls.Add(Me.grp4)
        Me.tabSet1.Controls.Add(Me.grp3)
        Me.tabSet1.Controls.Add(Me.grp2)
        Me.tabSet1.Controls.Add(Me.grp1)
        Me.tabSet1.Location = New System.Drawing.Point(4, 21)
        Me.tabSet1.Name = "tabSet1"
        Me.tabSet1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSet1.Size = New System.Drawing.Size(739, 557)
        Me.tabSet1.TabIndex = 0
        Me.tabSet1.Text = "設定"
        Me.tabSet1.UseVisualStyleBackColor = True
        '
        'lblHighGlobal
        '
        Me.lblHighGlobal.AutoSize = True
        Me.lblHighGlobal.Location = New System.Drawing.Point(204, 52)
        Me.lblHighGlobal.Name = "lblHighGlobal"
        Me.lblHighGlobal.Size = New System.Drawing.Size(29, 12)
        Me.lblHighGlobal.TabIndex = 38
        Me.lblHighGlobal.Text = "上限"
        '
        'txtGlobalLow
        '
        Me.txtGlobalLow.Location = New System.Drawing.Point(67, 48)
        Me.txtGlobalLow.MaxLength = 10
        Me.txtGlobalLow.Name = "txtGlobalLow"
        Me.txtGlobalLow.Size = New System.Drawing.Size(90, 19)
        Me.txtGlobalLow.TabIndex = 31
        '
        'lblHighGlobalYen
        '
        Me.lblHighGlobalYen.AutoSize = True
        Me.lblHighGlobalYen.Location = New System.Drawing.Point(329, 52)
        Me.lblHighGlobalYen.Name = "lblHighGlobalYen"
        Me.lblHighGlobalYen.Size = New System.Drawing.Size(17, 12)
        Me.lblHighGlobalYen.TabIndex = 36
        Me.lblHighGlobalYen.Text = "円"
        '
        'lblKoteiGlobalYen
        '
        Me.lblKoteiGlobalYen.AutoSize = True
        Me.lblKoteiGlobalYen.Location = New System.Drawing.Point(160, 52)
        Me.lblKoteiGlobalYen.Name = "lblKoteiGlobalYen"
        Me.lblKoteiGlobalYen.Size = New System.Drawing.Size(17, 12)
        Me.lblKoteiGlobalYen.TabIndex = 35
        Me.lblKoteiGlobalYen.Text = "円"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(181, 52)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 34
        Me.Label34.Text = "～"
        '
        'lblLowGlobal
        '
        Me.lblLowGlobal.AutoSize = True
        Me.lblLowGlobal.Location = New System.Drawing.Point(36, 52)
        Me.lblLowGlobal.Name = "lblLowGlobal"
        Me.lblLowGlobal.Size = New System.Drawing.Size(29, 12)
        Me.lblLowGlobal.TabIndex = 37
        Me.lblLowGlobal.Text = "下限"
        '
        'txtGlobalHigh
        '
        Me.txtGlobalHigh.Location = New System.Drawing.Point(236, 48)
        Me.txtGlobalHigh.MaxLength = 10
        Me.txtGlobalHigh.Name = "txtGlobalHigh"
        Me.txtGlobalHigh.Size = New System.Drawing.Size(90, 19)
        Me.txtGlobalHigh.TabIndex = 32
        '
        'GrpKyotu
        '
        Me.GrpKyotu.Location = New System.Drawing.Point(22, 20)
        Me.GrpKyotu.Name = "GrpKyotu"
        Me.GrpKyotu.Size = New System.Drawing.Size(339, 70)
        Me.GrpKyotu.TabIndex = 33
        Me.GrpKyotu.TabStop = False
        Me.GrpKyotu.Text = "価格更新(共通設定)"
        '
        'grp4
        '
        Me.grp4.Controls.Add(Me.cmb134_3)
        Me.grp4.Controls.Add(Me.Label25)
        Me.grp4.Controls.Add(Me.cmb134_2)
        Me.grp4.Controls.Add(Me.Label26)
        Me.grp4.Controls.Add(Me.txt134_1)
        Me.grp4.Controls.Add(Me.cmb133_3)
        Me.grp4.Controls.Add(Me.cmb133_2)
        Me.grp4.Controls.Add(Me.txt133_1)
        Me.grp4.Controls.Add(Me.cmb132_3)
        Me.grp4.Controls.Add(Me.cmb132_2)
        Me.grp4.Controls.Add(Me.txt132_1)
        Me.grp4.Controls.Add(Me.cmb131_3)
        Me.grp4.Controls.Add(Me.cmb131_2)
        Me.grp4.Controls.Add(Me.txt131_1)
        Me.grp4.Controls.Add(Me.Label27)
        Me.grp4.Controls.Add(Me.cmb130_3)
        Me.grp4.Controls.Add(Me.Label28)
        Me.grp4.Controls.Add(Me.cmb130_2)
        Me.grp4.Controls.Add(Me.Label29)
        Me.grp4.Controls.Add(Me.txt130_1)
        Me.grp4.Controls.Add(Me.Label30)
        Me.grp4.Controls.Add(Me.Label31)
        Me.grp4.Controls.Add(Me.Label32)
        Me.grp4.Location = New System.Drawing.Point(377, 196)
        Me.grp4.Name = "grp4"
        Me.grp4.Size = New System.Drawing.Size(339, 170)
        Me.grp4.TabIndex = 24
        Me.grp4.TabStop = False
        '
        'cmb134_3
        '
        Me.cmb134_3.FormattingEnabled = True
        Me.cmb134_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb134_3.Location = New System.Drawing.Point(263, 133)
        Me.cmb134_3.Name = "cmb134_3"
        Me.cmb134_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb134_3.TabIndex = 14
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(76, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 12)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "他出品最安値"
        '
        'cmb134_2
        '
        Me.cmb134_2.FormattingEnabled = True
        Me.cmb134_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb134_2.Location = New System.Drawing.Point(214, 133)
        Me.cmb134_2.Name = "cmb134_2"
        Me.cmb134_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb134_2.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "自出品"
        '
        'txt134_1
        '
        Me.txt134_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt134_1.Location = New System.Drawing.Point(150, 133)
        Me.txt134_1.MaxLength = 7
        Me.txt134_1.Name = "txt134_1"
        Me.txt134_1.Size = New System.Drawing.Size(57, 19)
        Me.txt134_1.TabIndex = 12
        Me.txt134_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb133_3
        '
        Me.cmb133_3.FormattingEnabled = True
        Me.cmb133_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb133_3.Location = New System.Drawing.Point(263, 108)
        Me.cmb133_3.Name = "cmb133_3"
        Me.cmb133_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb133_3.TabIndex = 11
        '
        'cmb133_2
        '
        Me.cmb133_2.FormattingEnabled = True
        Me.cmb133_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb133_2.Location = New System.Drawing.Point(214, 108)
        Me.cmb133_2.Name = "cmb133_2"
        Me.cmb133_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb133_2.TabIndex = 10
        '
        'txt133_1
        '
        Me.txt133_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt133_1.Location = New System.Drawing.Point(150, 108)
        Me.txt133_1.MaxLength = 7
        Me.txt133_1.Name = "txt133_1"
        Me.txt133_1.Size = New System.Drawing.Size(57, 19)
        Me.txt133_1.TabIndex = 9
        Me.txt133_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb132_3
        '
        Me.cmb132_3.FormattingEnabled = True
        Me.cmb132_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb132_3.Location = New System.Drawing.Point(263, 83)
        Me.cmb132_3.Name = "cmb132_3"
        Me.cmb132_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb132_3.TabIndex = 8
        '
        'cmb132_2
        '
        Me.cmb132_2.FormattingEnabled = True
        Me.cmb132_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb132_2.Location = New System.Drawing.Point(214, 83)
        Me.cmb132_2.Name = "cmb132_2"
        Me.cmb132_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb132_2.TabIndex = 7
        '
        'txt132_1
        '
        Me.txt132_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt132_1.Location = New System.Drawing.Point(150, 83)
        Me.txt132_1.MaxLength = 7
        Me.txt132_1.Name = "txt132_1"
        Me.txt132_1.Size = New System.Drawing.Size(57, 19)
        Me.txt132_1.TabIndex = 6
        Me.txt132_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb131_3
        '
        Me.cmb131_3.FormattingEnabled = True
        Me.cmb131_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb131_3.Location = New System.Drawing.Point(263, 58)
        Me.cmb131_3.Name = "cmb131_3"
        Me.cmb131_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb131_3.TabIndex = 5
        '
        'cmb131_2
        '
        Me.cmb131_2.FormattingEnabled = True
        Me.cmb131_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb131_2.Location = New System.Drawing.Point(214, 58)
        Me.cmb131_2.Name = "cmb131_2"
        Me.cmb131_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb131_2.TabIndex = 4
        '
        'txt131_1
        '
        Me.txt131_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt131_1.Location = New System.Drawing.Point(150, 58)
        Me.txt131_1.MaxLength = 7
        Me.txt131_1.Name = "txt131_1"
        Me.txt131_1.Size = New System.Drawing.Size(57, 19)
        Me.txt131_1.TabIndex = 3
        Me.txt131_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 38)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(49, 12)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "ほぼ新品"
        '
        'cmb130_3
        '
        Me.cmb130_3.FormattingEnabled = True
        Me.cmb130_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb130_3.Location = New System.Drawing.Point(263, 33)
        Me.cmb130_3.Name = "cmb130_3"
        Me.cmb130_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb130_3.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(77, 38)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(17, 12)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "可"
        '
        'cmb130_2
        '
        Me.cmb130_2.FormattingEnabled = True
        Me.cmb130_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb130_2.Location = New System.Drawing.Point(214, 33)
        Me.cmb130_2.Name = "cmb130_2"
        Me.cmb130_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb130_2.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(77, 63)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 12)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "良い"
        '
        'txt130_1
        '
        Me.txt130_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt130_1.Location = New System.Drawing.Point(150, 33)
        Me.txt130_1.MaxLength = 7
        Me.txt130_1.Name = "txt130_1"
        Me.txt130_1.Size = New System.Drawing.Size(57, 19)
        Me.txt130_1.TabIndex = 0
        Me.txt130_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(77, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 12)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "非常に良い"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(77, 138)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "新品"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(77, 113)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 12)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "ほぼ新品"
        '
        'grp3
        '
        Me.grp3.Controls.Add(Me.cmb124_3)
        Me.grp3.Controls.Add(Me.Label17)
        Me.grp3.Controls.Add(Me.cmb124_2)
        Me.grp3.Controls.Add(Me.Label18)
        Me.grp3.Controls.Add(Me.txt124_1)
        Me.grp3.Controls.Add(Me.cmb123_3)
        Me.grp3.Controls.Add(Me.cmb123_2)
        Me.grp3.Controls.Add(Me.txt123_1)
        Me.grp3.Controls.Add(Me.cmb122_3)
        Me.grp3.Controls.Add(Me.cmb122_2)
        Me.grp3.Controls.Add(Me.txt122_1)
        Me.grp3.Controls.Add(Me.cmb121_3)
        Me.grp3.Controls.Add(Me.cmb121_2)
        Me.grp3.Controls.Add(Me.txt121_1)
        Me.grp3.Controls.Add(Me.Label19)
        Me.grp3.Controls.Add(Me.cmb120_3)
        Me.grp3.Controls.Add(Me.Label20)
        Me.grp3.Controls.Add(Me.cmb120_2)
        Me.grp3.Controls.Add(Me.Label21)
        Me.grp3.Controls.Add(Me.txt120_1)
        Me.grp3.Controls.Add(Me.Label22)
        Me.grp3.Controls.Add(Me.Label23)
        Me.grp3.Controls.Add(Me.Label24)
        Me.grp3.Location = New System.Drawing.Point(377, 20)
        Me.grp3.Name = "grp3"
        Me.grp3.Size = New System.Drawing.Size(339, 170)
        Me.grp3.TabIndex = 23
        Me.grp3.TabStop = False
        '
        'cmb124_3
        '
        Me.cmb124_3.FormattingEnabled = True
        Me.cmb124_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb124_3.Location = New System.Drawing.Point(263, 133)
        Me.cmb124_3.Name = "cmb124_3"
        Me.cmb124_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb124_3.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(76, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "他出品最安値"
        '
        'cmb124_2
        '
        Me.cmb124_2.FormattingEnabled = True
        Me.cmb124_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb124_2.Location = New System.Drawing.Point(214, 133)
        Me.cmb124_2.Name = "cmb124_2"
        Me.cmb124_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb124_2.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 12)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "自出品"
        '
        'txt124_1
        '
        Me.txt124_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt124_1.Location = New System.Drawing.Point(150, 133)
        Me.txt124_1.MaxLength = 7
        Me.txt124_1.Name = "txt124_1"
        Me.txt124_1.Size = New System.Drawing.Size(57, 19)
        Me.txt124_1.TabIndex = 12
        Me.txt124_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb123_3
        '
        Me.cmb123_3.FormattingEnabled = True
        Me.cmb123_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb123_3.Location = New System.Drawing.Point(263, 108)
        Me.cmb123_3.Name = "cmb123_3"
        Me.cmb123_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb123_3.TabIndex = 11
        '
        'cmb123_2
        '
        Me.cmb123_2.FormattingEnabled = True
        Me.cmb123_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb123_2.Location = New System.Drawing.Point(214, 108)
        Me.cmb123_2.Name = "cmb123_2"
        Me.cmb123_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb123_2.TabIndex = 10
        '
        'txt123_1
        '
        Me.txt123_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt123_1.Location = New System.Drawing.Point(150, 108)
        Me.txt123_1.MaxLength = 7
        Me.txt123_1.Name = "txt123_1"
        Me.txt123_1.Size = New System.Drawing.Size(57, 19)
        Me.txt123_1.TabIndex = 9
        Me.txt123_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb122_3
        '
        Me.cmb122_3.FormattingEnabled = True
        Me.cmb122_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb122_3.Location = New System.Drawing.Point(263, 83)
        Me.cmb122_3.Name = "cmb122_3"
        Me.cmb122_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb122_3.TabIndex = 8
        '
        'cmb122_2
        '
        Me.cmb122_2.FormattingEnabled = True
        Me.cmb122_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb122_2.Location = New System.Drawing.Point(214, 83)
        Me.cmb122_2.Name = "cmb122_2"
        Me.cmb122_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb122_2.TabIndex = 7
        '
        'txt122_1
        '
        Me.txt122_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt122_1.Location = New System.Drawing.Point(150, 83)
        Me.txt122_1.MaxLength = 7
        Me.txt122_1.Name = "txt122_1"
        Me.txt122_1.Size = New System.Drawing.Size(57, 19)
        Me.txt122_1.TabIndex = 6
        Me.txt122_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb121_3
        '
        Me.cmb121_3.FormattingEnabled = True
        Me.cmb121_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb121_3.Location = New System.Drawing.Point(263, 58)
        Me.cmb121_3.Name = "cmb121_3"
        Me.cmb121_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb121_3.TabIndex = 5
        '
        'cmb121_2
        '
        Me.cmb121_2.FormattingEnabled = True
        Me.cmb121_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb121_2.Location = New System.Drawing.Point(214, 58)
        Me.cmb121_2.Name = "cmb121_2"
        Me.cmb121_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb121_2.TabIndex = 4
        '
        'txt121_1
        '
        Me.txt121_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt121_1.Location = New System.Drawing.Point(150, 58)
        Me.txt121_1.MaxLength = 7
        Me.txt121_1.Name = "txt121_1"
        Me.txt121_1.Size = New System.Drawing.Size(57, 19)
        Me.txt121_1.TabIndex = 3
        Me.txt121_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "非常に良い"
        '
        'cmb120_3
        '
        Me.cmb120_3.FormattingEnabled = True
        Me.cmb120_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb120_3.Location = New System.Drawing.Point(263, 33)
        Me.cmb120_3.Name = "cmb120_3"
        Me.cmb120_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb120_3.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(77, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "可"
        '
        'cmb120_2
        '
        Me.cmb120_2.FormattingEnabled = True
        Me.cmb120_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb120_2.Location = New System.Drawing.Point(214, 33)
        Me.cmb120_2.Name = "cmb120_2"
        Me.cmb120_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb120_2.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(77, 63)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 12)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "良い"
        '
        'txt120_1
        '
        Me.txt120_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt120_1.Location = New System.Drawing.Point(150, 33)
        Me.txt120_1.MaxLength = 7
        Me.txt120_1.Name = "txt120_1"
        Me.txt120_1.Size = New System.Drawing.Size(57, 19)
        Me.txt120_1.TabIndex = 0
        Me.txt120_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(77, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 12)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "非常に良い"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(77, 138)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 12)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "新品"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(77, 113)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 12)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "ほぼ新品"
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.cmb114_3)
        Me.grp2.Controls.Add(Me.Label9)
        Me.grp2.Controls.Add(Me.cmb114_2)
        Me.grp2.Controls.Add(Me.Label10)
        Me.grp2.Controls.Add(Me.txt114_1)
        Me.grp2.Controls.Add(Me.cmb113_3)
        Me.grp2.Controls.Add(Me.cmb113_2)
        Me.grp2.Controls.Add(Me.txt113_1)
        Me.grp2.Controls.Add(Me.cmb112_3)
        Me.grp2.Controls.Add(Me.cmb112_2)
        Me.grp2.Controls.Add(Me.txt112_1)
        Me.grp2.Controls.Add(Me.cmb111_3)
        Me.grp2.Controls.Add(Me.cmb111_2)
        Me.grp2.Controls.Add(Me.txt111_1)
        Me.grp2.Controls.Add(Me.Label11)
        Me.grp2.Controls.Add(Me.cmb110_3)
        Me.grp2.Controls.Add(Me.Label12)
        Me.grp2.Controls.Add(Me.cmb110_2)
        Me.grp2.Controls.Add(Me.Label13)
        Me.grp2.Controls.Add(Me.txt110_1)
        Me.grp2.Controls.Add(Me.Label14)
        Me.grp2.Controls.Add(Me.Label15)
        Me.grp2.Controls.Add(Me.Label16)
        Me.grp2.Location = New System.Drawing.Point(22, 272)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(339, 170)
        Me.grp2.TabIndex = 23
        Me.grp2.TabStop = False
        '
        'cmb114_3
        '
        Me.cmb114_3.FormattingEnabled = True
        Me.cmb114_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb114_3.Location = New System.Drawing.Point(263, 133)
        Me.cmb114_3.Name = "cmb114_3"
        Me.cmb114_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb114_3.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(76, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "他出品最安値"
        '
        'cmb114_2
        '
        Me.cmb114_2.FormattingEnabled = True
        Me.cmb114_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb114_2.Location = New System.Drawing.Point(214, 133)
        Me.cmb114_2.Name = "cmb114_2"
        Me.cmb114_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb114_2.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "自出品"
        '
        'txt114_1
        '
        Me.txt114_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt114_1.Location = New System.Drawing.Point(150, 133)
        Me.txt114_1.MaxLength = 7
        Me.txt114_1.Name = "txt114_1"
        Me.txt114_1.Size = New System.Drawing.Size(57, 19)
        Me.txt114_1.TabIndex = 12
        Me.txt114_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb113_3
        '
        Me.cmb113_3.FormattingEnabled = True
        Me.cmb113_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb113_3.Location = New System.Drawing.Point(263, 108)
        Me.cmb113_3.Name = "cmb113_3"
        Me.cmb113_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb113_3.TabIndex = 11
        '
        'cmb113_2
        '
        Me.cmb113_2.FormattingEnabled = True
        Me.cmb113_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb113_2.Location = New System.Drawing.Point(214, 108)
        Me.cmb113_2.Name = "cmb113_2"
        Me.cmb113_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb113_2.TabIndex = 10
        '
        'txt113_1
        '
        Me.txt113_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt113_1.Location = New System.Drawing.Point(150, 108)
        Me.txt113_1.MaxLength = 7
        Me.txt113_1.Name = "txt113_1"
        Me.txt113_1.Size = New System.Drawing.Size(57, 19)
        Me.txt113_1.TabIndex = 9
        Me.txt113_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb112_3
        '
        Me.cmb112_3.FormattingEnabled = True
        Me.cmb112_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb112_3.Location = New System.Drawing.Point(263, 83)
        Me.cmb112_3.Name = "cmb112_3"
        Me.cmb112_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb112_3.TabIndex = 8
        '
        'cmb112_2
        '
        Me.cmb112_2.FormattingEnabled = True
        Me.cmb112_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb112_2.Location = New System.Drawing.Point(214, 83)
        Me.cmb112_2.Name = "cmb112_2"
        Me.cmb112_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb112_2.TabIndex = 7
        '
        'txt112_1
        '
        Me.txt112_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt112_1.Location = New System.Drawing.Point(150, 83)
        Me.txt112_1.MaxLength = 7
        Me.txt112_1.Name = "txt112_1"
        Me.txt112_1.Size = New System.Drawing.Size(57, 19)
        Me.txt112_1.TabIndex = 6
        Me.txt112_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb111_3
        '
        Me.cmb111_3.FormattingEnabled = True
        Me.cmb111_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb111_3.Location = New System.Drawing.Point(263, 58)
        Me.cmb111_3.Name = "cmb111_3"
        Me.cmb111_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb111_3.TabIndex = 5
        '
        'cmb111_2
        '
        Me.cmb111_2.FormattingEnabled = True
        Me.cmb111_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb111_2.Location = New System.Drawing.Point(214, 58)
        Me.cmb111_2.Name = "cmb111_2"
        Me.cmb111_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb111_2.TabIndex = 4
        '
        'txt111_1
        '
        Me.txt111_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt111_1.Location = New System.Drawing.Point(150, 58)
        Me.txt111_1.MaxLength = 7
        Me.txt111_1.Name = "txt111_1"
        Me.txt111_1.Size = New System.Drawing.Size(57, 19)
        Me.txt111_1.TabIndex = 3
        Me.txt111_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "良い"
        '
        'cmb110_3
        '
        Me.cmb110_3.FormattingEnabled = True
        Me.cmb110_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb110_3.Location = New System.Drawing.Point(263, 33)
        Me.cmb110_3.Name = "cmb110_3"
        Me.cmb110_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb110_3.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(77, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "可"
        '
        'cmb110_2
        '
        Me.cmb110_2.FormattingEnabled = True
        Me.cmb110_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb110_2.Location = New System.Drawing.Point(214, 33)
        Me.cmb110_2.Name = "cmb110_2"
        Me.cmb110_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb110_2.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(77, 63)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "良い"
        '
        'txt110_1
        '
        Me.txt110_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt110_1.Location = New System.Drawing.Point(150, 33)
        Me.txt110_1.MaxLength = 7
        Me.txt110_1.Name = "txt110_1"
        Me.txt110_1.Size = New System.Drawing.Size(57, 19)
        Me.txt110_1.TabIndex = 0
        Me.txt110_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(77, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 12)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "非常に良い"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(77, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "新品"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(77, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 12)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "ほぼ新品"
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.cmb104_3)
        Me.grp1.Controls.Add(Me.Label2)
        Me.grp1.Controls.Add(Me.cmb104_2)
        Me.grp1.Controls.Add(Me.Label1)
        Me.grp1.Controls.Add(Me.txt104_1)
        Me.grp1.Controls.Add(Me.cmb103_3)
        Me.grp1.Controls.Add(Me.cmb103_2)
        Me.grp1.Controls.Add(Me.txt103_1)
        Me.grp1.Controls.Add(Me.cmb102_3)
        Me.grp1.Controls.Add(Me.cmb102_2)
        Me.grp1.Controls.Add(Me.txt102_1)
        Me.grp1.Controls.Add(Me.cmb101_3)
        Me.grp1.Controls.Add(Me.cmb101_2)
        Me.grp1.Controls.Add(Me.txt101_1)
        Me.grp1.Controls.Add(Me.Label3)
        Me.grp1.Controls.Add(Me.cmb100_3)
        Me.grp1.Controls.Add(Me.Label4)
        Me.grp1.Controls.Add(Me.cmb100_2)
        Me.grp1.Controls.Add(Me.Label5)
        Me.grp1.Controls.Add(Me.txt100_1)
        Me.grp1.Controls.Add(Me.Label6)
        Me.grp1.Controls.Add(Me.Label8)
        Me.grp1.Controls.Add(Me.Label7)
        Me.grp1.Location = New System.Drawing.Point(22, 96)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(339, 170)
        Me.grp1.TabIndex = 11
        Me.grp1.TabStop = False
        '
        'cmb104_3
        '
        Me.cmb104_3.FormattingEnabled = True
        Me.cmb104_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb104_3.Location = New System.Drawing.Point(263, 133)
        Me.cmb104_3.Name = "cmb104_3"
        Me.cmb104_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb104_3.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "他出品最安値"
        '
        'cmb104_2
        '
        Me.cmb104_2.FormattingEnabled = True
        Me.cmb104_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb104_2.Location = New System.Drawing.Point(214, 133)
        Me.cmb104_2.Name = "cmb104_2"
        Me.cmb104_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb104_2.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "自出品"
        '
        'txt104_1
        '
        Me.txt104_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt104_1.Location = New System.Drawing.Point(150, 133)
        Me.txt104_1.MaxLength = 7
        Me.txt104_1.Name = "txt104_1"
        Me.txt104_1.Size = New System.Drawing.Size(57, 19)
        Me.txt104_1.TabIndex = 12
        Me.txt104_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb103_3
        '
        Me.cmb103_3.FormattingEnabled = True
        Me.cmb103_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb103_3.Location = New System.Drawing.Point(263, 108)
        Me.cmb103_3.Name = "cmb103_3"
        Me.cmb103_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb103_3.TabIndex = 11
        '
        'cmb103_2
        '
        Me.cmb103_2.FormattingEnabled = True
        Me.cmb103_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb103_2.Location = New System.Drawing.Point(214, 108)
        Me.cmb103_2.Name = "cmb103_2"
        Me.cmb103_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb103_2.TabIndex = 10
        '
        'txt103_1
        '
        Me.txt103_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt103_1.Location = New System.Drawing.Point(150, 108)
        Me.txt103_1.MaxLength = 7
        Me.txt103_1.Name = "txt103_1"
        Me.txt103_1.Size = New System.Drawing.Size(57, 19)
        Me.txt103_1.TabIndex = 9
        Me.txt103_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb102_3
        '
        Me.cmb102_3.FormattingEnabled = True
        Me.cmb102_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb102_3.Location = New System.Drawing.Point(263, 83)
        Me.cmb102_3.Name = "cmb102_3"
        Me.cmb102_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb102_3.TabIndex = 8
        '
        'cmb102_2
        '
        Me.cmb102_2.FormattingEnabled = True
        Me.cmb102_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb102_2.Location = New System.Drawing.Point(214, 83)
        Me.cmb102_2.Name = "cmb102_2"
        Me.cmb102_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb102_2.TabIndex = 7
        '
        'txt102_1
        '
        Me.txt102_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt102_1.Location = New System.Drawing.Point(150, 83)
        Me.txt102_1.MaxLength = 7
        Me.txt102_1.Name = "txt102_1"
        Me.txt102_1.Size = New System.Drawing.Size(57, 19)
        Me.txt102_1.TabIndex = 6
        Me.txt102_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb101_3
        '
        Me.cmb101_3.FormattingEnabled = True
        Me.cmb101_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb101_3.Location = New System.Drawing.Point(263, 58)
        Me.cmb101_3.Name = "cmb101_3"
        Me.cmb101_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb101_3.TabIndex = 5
        '
        'cmb101_2
        '
        Me.cmb101_2.FormattingEnabled = True
        Me.cmb101_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb101_2.Location = New System.Drawing.Point(214, 58)
        Me.cmb101_2.Name = "cmb101_2"
        Me.cmb101_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb101_2.TabIndex = 4
        '
        'txt101_1
        '
        Me.txt101_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt101_1.Location = New System.Drawing.Point(150, 58)
        Me.txt101_1.MaxLength = 7
        Me.txt101_1.Name = "txt101_1"
        Me.txt101_1.Size = New System.Drawing.Size(57, 19)
        Me.txt101_1.TabIndex = 3
        Me.txt101_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "可"
        '
        'cmb100_3
        '
        Me.cmb100_3.FormattingEnabled = True
        Me.cmb100_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb100_3.Location = New System.Drawing.Point(263, 33)
        Me.cmb100_3.Name = "cmb100_3"
        Me.cmb100_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb100_3.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(77, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "可"
        '
        'cmb100_2
        '
        Me.cmb100_2.FormattingEnabled = True
        Me.cmb100_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb100_2.Location = New System.Drawing.Point(214, 33)
        Me.cmb100_2.Name = "cmb100_2"
        Me.cmb100_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb100_2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(77, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "良い"
        '
        'txt100_1
        '
        Me.txt100_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt100_1.Location = New System.Drawing.Point(150, 33)
        Me.txt100_1.MaxLength = 7
        Me.txt100_1.Name = "txt100_1"
        Me.txt100_1.Size = New System.Drawing.Size(57, 19)
        Me.txt100_1.TabIndex = 0
        Me.txt100_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(77, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "非常に良い"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(77, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "新品"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(77, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "ほぼ新品"
        '
        'tabUpdate
        '
        Me.tabUpdate.Controls.Add(Me.tabSet1)
        Me.tabUpdate.Location = New System.Drawing.Point(31, 52)
        Me.tabUpdate.Name = "tabUpdate"
        Me.tabUpdate.SelectedIndex = 0
        Me.tabUpdate.Size = New System.Drawing.Size(747, 582)
        Me.tabUpdate.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmb144_3)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.cmb144_2)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txt144_1)
        Me.GroupBox1.Controls.Add(Me.cmb143_3)
        Me.GroupBox1.Controls.Add(Me.cmb143_2)
        Me.GroupBox1.Controls.Add(Me.txt143_1)
        Me.GroupBox1.Controls.Add(Me.cmb142_3)
        Me.GroupBox1.Controls.Add(Me.cmb142_2)
        Me.GroupBox1.Controls.Add(Me.txt142_1)
        Me.GroupBox1.Controls.Add(Me.cmb141_3)
        Me.GroupBox1.Controls.Add(Me.cmb141_2)
        Me.GroupBox1.Controls.Add(Me.txt141_1)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.cmb140_3)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.cmb140_2)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.txt140_1)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Location = New System.Drawing.Point(377, 372)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(339, 170)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'cmb144_3
        '
        Me.cmb144_3.FormattingEnabled = True
        Me.cmb144_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb144_3.Location = New System.Drawing.Point(263, 133)
        Me.cmb144_3.Name = "cmb144_3"
        Me.cmb144_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb144_3.TabIndex = 14
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(76, 15)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 12)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "他出品最安値"
        '
        'cmb144_2
        '
        Me.cmb144_2.FormattingEnabled = True
        Me.cmb144_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb144_2.Location = New System.Drawing.Point(214, 133)
        Me.cmb144_2.Name = "cmb144_2"
        Me.cmb144_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb144_2.TabIndex = 13
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(11, 15)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(41, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "自出品"
        '
        'txt144_1
        '
        Me.txt144_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt144_1.Location = New System.Drawing.Point(150, 133)
        Me.txt144_1.MaxLength = 7
        Me.txt144_1.Name = "txt144_1"
        Me.txt144_1.Size = New System.Drawing.Size(57, 19)
        Me.txt144_1.TabIndex = 12
        Me.txt144_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb143_3
        '
        Me.cmb143_3.FormattingEnabled = True
        Me.cmb143_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb143_3.Location = New System.Drawing.Point(263, 108)
        Me.cmb143_3.Name = "cmb143_3"
        Me.cmb143_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb143_3.TabIndex = 11
        '
        'cmb143_2
        '
        Me.cmb143_2.FormattingEnabled = True
        Me.cmb143_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb143_2.Location = New System.Drawing.Point(214, 108)
        Me.cmb143_2.Name = "cmb143_2"
        Me.cmb143_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb143_2.TabIndex = 10
        '
        'txt143_1
        '
        Me.txt143_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt143_1.Location = New System.Drawing.Point(150, 108)
        Me.txt143_1.MaxLength = 7
        Me.txt143_1.Name = "txt143_1"
        Me.txt143_1.Size = New System.Drawing.Size(57, 19)
        Me.txt143_1.TabIndex = 9
        Me.txt143_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb142_3
        '
        Me.cmb142_3.FormattingEnabled = True
        Me.cmb142_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb142_3.Location = New System.Drawing.Point(263, 83)
        Me.cmb142_3.Name = "cmb142_3"
        Me.cmb142_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb142_3.TabIndex = 8
        '
        'cmb142_2
        '
        Me.cmb142_2.FormattingEnabled = True
        Me.cmb142_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb142_2.Location = New System.Drawing.Point(214, 83)
        Me.cmb142_2.Name = "cmb142_2"
        Me.cmb142_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb142_2.TabIndex = 7
        '
        'txt142_1
        '
        Me.txt142_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt142_1.Location = New System.Drawing.Point(150, 83)
        Me.txt142_1.MaxLength = 7
        Me.txt142_1.Name = "txt142_1"
        Me.txt142_1.Size = New System.Drawing.Size(57, 19)
        Me.txt142_1.TabIndex = 6
        Me.txt142_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmb141_3
        '
        Me.cmb141_3.FormattingEnabled = True
        Me.cmb141_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb141_3.Location = New System.Drawing.Point(263, 58)
        Me.cmb141_3.Name = "cmb141_3"
        Me.cmb141_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb141_3.TabIndex = 5
        '
        'cmb141_2
        '
        Me.cmb141_2.FormattingEnabled = True
        Me.cmb141_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb141_2.Location = New System.Drawing.Point(214, 58)
        Me.cmb141_2.Name = "cmb141_2"
        Me.cmb141_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb141_2.TabIndex = 4
        '
        'txt141_1
        '
        Me.txt141_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt141_1.Location = New System.Drawing.Point(150, 58)
        Me.txt141_1.MaxLength = 7
        Me.txt141_1.Name = "txt141_1"
        Me.txt141_1.Size = New System.Drawing.Size(57, 19)
        Me.txt141_1.TabIndex = 3
        Me.txt141_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(11, 38)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 12)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "新品"
        '
        'cmb140_3
        '
        Me.cmb140_3.FormattingEnabled = True
        Me.cmb140_3.Items.AddRange(New Object() {"高い", "低い"})
        Me.cmb140_3.Location = New System.Drawing.Point(263, 33)
        Me.cmb140_3.Name = "cmb140_3"
        Me.cmb140_3.Size = New System.Drawing.Size(55, 20)
        Me.cmb140_3.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(77, 38)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 12)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "可"
        '
        'cmb140_2
        '
        Me.cmb140_2.FormattingEnabled = True
        Me.cmb140_2.Items.AddRange(New Object() {"円", "％"})
        Me.cmb140_2.Location = New System.Drawing.Point(214, 33)
        Me.cmb140_2.Name = "cmb140_2"
        Me.cmb140_2.Size = New System.Drawing.Size(43, 20)
        Me.cmb140_2.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(77, 63)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(27, 12)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "良い"
        '
        'txt140_1
        '
        Me.txt140_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt140_1.Location = New System.Drawing.Point(150, 33)
        Me.txt140_1.MaxLength = 7
        Me.txt140_1.Name = "txt140_1"
        Me.txt140_1.Size = New System.Drawing.Size(57, 19)
        Me.txt140_1.TabIndex = 0
        Me.txt140_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(77, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(60, 12)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "非常に良い"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(77, 138)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "新品"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(77, 113)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 12)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "ほぼ新品"
        '
        'fKakakuUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(789, 644)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.tabUpdate)
        Me.Name = "fKakakuUpdate"
        Me.Text = "更新価格"
        Me.tabSet1.ResumeLayout(False)
        Me.tabSet1.PerformLayout()
        Me.grp4.ResumeLayout(False)
        Me.grp4.PerformLayout()
        Me.grp3.ResumeLayout(False)
        Me.grp3.PerformLayout()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.tabUpdate.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents tabSet1 As System.Windows.Forms.TabPage
    Friend WithEvents grp4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb134_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmb134_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt134_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb133_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb133_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt133_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb132_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb132_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt132_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb131_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb131_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt131_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmb130_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmb130_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txt130_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents grp3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb124_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmb124_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt124_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb123_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb123_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt123_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb122_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb122_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt122_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb121_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb121_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt121_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmb120_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmb120_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt120_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents grp2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb114_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmb114_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt114_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb113_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb113_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt113_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb112_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb112_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt112_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb111_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb111_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt111_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmb110_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmb110_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt110_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb104_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmb104_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt104_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb103_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb103_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt103_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb102_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb102_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt102_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb101_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb101_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt101_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb100_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb100_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt100_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tabUpdate As System.Windows.Forms.TabControl
    Friend WithEvents lblHighGlobal As System.Windows.Forms.Label
    Friend WithEvents txtGlobalLow As System.Windows.Forms.TextBox
    Friend WithEvents lblHighGlobalYen As System.Windows.Forms.Label
    Friend WithEvents lblKoteiGlobalYen As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblLowGlobal As System.Windows.Forms.Label
    Friend WithEvents txtGlobalHigh As System.Windows.Forms.TextBox
    Friend WithEvents GrpKyotu As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb144_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmb144_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txt144_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb143_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb143_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt143_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb142_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb142_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt142_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmb141_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb141_2 As System.Windows.Forms.ComboBox
    Friend WithEvents txt141_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmb140_3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmb140_2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txt140_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
End Class

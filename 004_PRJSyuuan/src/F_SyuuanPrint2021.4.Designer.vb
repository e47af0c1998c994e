Partial Public Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'chkMeate1
        '
        Me.chkMeate1.Location = New System.Drawing.Point(28, 200)
        Me.chkMeate1.Name = "chkMeate1"
        Me.chkMeate1.Size = New System.Drawing.Size(68, 17)
        Me.chkMeate1.TabIndex = 12
        Me.chkMeate1.Text = "めあて"
        Me.chkMeate1.UseVisualStyleBackColor = True
        Me.chkMeate1.格納場所 = "めあて"
        '
        'txtMemo1
        '
        Me.txtMemo1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMemo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMemo1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtMemo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtMemo1.ForeColor = System.Drawing.Color.Black
        Me.txtMemo1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtMemo1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMemo1.Location = New System.Drawing.Point(97, 141)
        Me.txtMemo1.MaxLength = 20
        Me.txtMemo1.Name = "txtMemo1"
        Me.txtMemo1.NoChangeBackColor = False
        Me.txtMemo1.ScrollBarControl = True
        Me.txtMemo1.ShowContextMenu = False
        Me.txtMemo1.Size = New System.Drawing.Size(136, 24)
        Me.txtMemo1.TabIndex = 7
        Me.txtMemo1.TagSave = False
        Me.txtMemo1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtMemo1.WordWrap = False
        Me.txtMemo1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtMemo1.格納場所 = "メモタイトル"
        '
        'chkGyoji1
        '
        Me.chkGyoji1.AutoSize = True
        Me.chkGyoji1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGyoji1.ForeColor = System.Drawing.Color.Black
        Me.chkGyoji1.Location = New System.Drawing.Point(169, 174)
        Me.chkGyoji1.Name = "chkGyoji1"
        Me.chkGyoji1.Size = New System.Drawing.Size(54, 17)
        Me.chkGyoji1.TabIndex = 9
        Me.chkGyoji1.Text = "行事"
        Me.chkGyoji1.UseVisualStyleBackColor = True
        Me.chkGyoji1.格納場所 = "行事"
        '
        'txtKeninA1
        '
        Me.txtKeninA1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKeninA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeninA1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtKeninA1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKeninA1.ForeColor = System.Drawing.Color.Black
        Me.txtKeninA1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKeninA1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeninA1.LengthAsByte = True
        Me.txtKeninA1.Location = New System.Drawing.Point(68, 246)
        Me.txtKeninA1.MaxLength = 10
        Me.txtKeninA1.Name = "txtKeninA1"
        Me.txtKeninA1.NoChangeBackColor = False
        Me.txtKeninA1.ScrollBarControl = True
        Me.txtKeninA1.ShowContextMenu = False
        Me.txtKeninA1.Size = New System.Drawing.Size(136, 24)
        Me.txtKeninA1.TabIndex = 18
        Me.txtKeninA1.TagSave = False
        Me.txtKeninA1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKeninA1.WordWrap = False
        Me.txtKeninA1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtKeninA1.格納場所 = "検印欄１内容"
        '
        'chkMemo1
        '
        Me.chkMemo1.AutoSize = True
        Me.chkMemo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMemo1.ForeColor = System.Drawing.Color.Black
        Me.chkMemo1.Location = New System.Drawing.Point(28, 147)
        Me.chkMemo1.Name = "chkMemo1"
        Me.chkMemo1.Size = New System.Drawing.Size(54, 17)
        Me.chkMemo1.TabIndex = 6
        Me.chkMemo1.Text = "メモ"
        Me.chkMemo1.UseVisualStyleBackColor = True
        Me.chkMemo1.格納場所 = "メモ"
        '
        'txtKeninD1
        '
        Me.txtKeninD1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKeninD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeninD1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtKeninD1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKeninD1.ForeColor = System.Drawing.Color.Black
        Me.txtKeninD1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKeninD1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeninD1.LengthAsByte = True
        Me.txtKeninD1.Location = New System.Drawing.Point(68, 277)
        Me.txtKeninD1.MaxLength = 10
        Me.txtKeninD1.Name = "txtKeninD1"
        Me.txtKeninD1.NoChangeBackColor = False
        Me.txtKeninD1.ScrollBarControl = True
        Me.txtKeninD1.ShowContextMenu = False
        Me.txtKeninD1.Size = New System.Drawing.Size(136, 24)
        Me.txtKeninD1.TabIndex = 24
        Me.txtKeninD1.TagSave = False
        Me.txtKeninD1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKeninD1.WordWrap = False
        Me.txtKeninD1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtKeninD1.格納場所 = "検印欄４内容"
        '
        'txtKeninC1
        '
        Me.txtKeninC1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKeninC1.BackColor = System.Drawing.SystemColors.Window
        Me.txtKeninC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeninC1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtKeninC1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKeninC1.ForeColor = System.Drawing.Color.Black
        Me.txtKeninC1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKeninC1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeninC1.LengthAsByte = True
        Me.txtKeninC1.Location = New System.Drawing.Point(417, 246)
        Me.txtKeninC1.MaxLength = 10
        Me.txtKeninC1.Name = "txtKeninC1"
        Me.txtKeninC1.NoChangeBackColor = False
        Me.txtKeninC1.ScrollBarControl = True
        Me.txtKeninC1.ShowContextMenu = False
        Me.txtKeninC1.Size = New System.Drawing.Size(136, 24)
        Me.txtKeninC1.TabIndex = 22
        Me.txtKeninC1.TagSave = False
        Me.txtKeninC1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKeninC1.WordWrap = False
        Me.txtKeninC1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtKeninC1.格納場所 = "検印欄３内容"
        '
        'txtKeninB1
        '
        Me.txtKeninB1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKeninB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeninB1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtKeninB1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKeninB1.ForeColor = System.Drawing.Color.Black
        Me.txtKeninB1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKeninB1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeninB1.LengthAsByte = True
        Me.txtKeninB1.Location = New System.Drawing.Point(242, 246)
        Me.txtKeninB1.MaxLength = 10
        Me.txtKeninB1.Name = "txtKeninB1"
        Me.txtKeninB1.NoChangeBackColor = False
        Me.txtKeninB1.ScrollBarControl = True
        Me.txtKeninB1.ShowContextMenu = False
        Me.txtKeninB1.Size = New System.Drawing.Size(136, 24)
        Me.txtKeninB1.TabIndex = 20
        Me.txtKeninB1.TagSave = False
        Me.txtKeninB1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKeninB1.WordWrap = False
        Me.txtKeninB1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtKeninB1.格納場所 = "検印欄２内容"
        '
        'txtKeninE1
        '
        Me.txtKeninE1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKeninE1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeninE1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtKeninE1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKeninE1.ForeColor = System.Drawing.Color.Black
        Me.txtKeninE1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKeninE1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKeninE1.LengthAsByte = True
        Me.txtKeninE1.Location = New System.Drawing.Point(242, 277)
        Me.txtKeninE1.MaxLength = 10
        Me.txtKeninE1.Name = "txtKeninE1"
        Me.txtKeninE1.NoChangeBackColor = False
        Me.txtKeninE1.ScrollBarControl = True
        Me.txtKeninE1.ShowContextMenu = False
        Me.txtKeninE1.Size = New System.Drawing.Size(136, 24)
        Me.txtKeninE1.TabIndex = 26
        Me.txtKeninE1.TagSave = False
        Me.txtKeninE1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKeninE1.WordWrap = False
        Me.txtKeninE1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtKeninE1.格納場所 = "検印欄５内容"
        '
        'tpgTwo
        '
        Me.tpgTwo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tpgTwo.Controls.Add(Me.btnGetPrintSetting2)
        Me.tpgTwo.Controls.Add(Me.GroupBox10)
        Me.tpgTwo.Controls.Add(Me.GroupBox11)
        Me.tpgTwo.Controls.Add(Me.GroupBox9)
        Me.tpgTwo.Controls.Add(Me.GroupBox5)
        Me.tpgTwo.ForeColor = System.Drawing.Color.White
        Me.tpgTwo.Location = New System.Drawing.Point(4, 40)
        Me.tpgTwo.Name = "tpgTwo"
        Me.tpgTwo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgTwo.Size = New System.Drawing.Size(1174, 535)
        Me.tpgTwo.TabIndex = 0
        Me.tpgTwo.Text = "週案・時数表をわけて〇〇"
        '
        'btnGetPrintSetting2
        '
        Me.btnGetPrintSetting2.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetPrintSetting2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnGetPrintSetting2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnGetPrintSetting2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetPrintSetting2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnGetPrintSetting2.ForeColor = System.Drawing.Color.Black
        Me.btnGetPrintSetting2.Location = New System.Drawing.Point(6, 500)
        Me.btnGetPrintSetting2.Name = "btnGetPrintSetting2"
        Me.btnGetPrintSetting2.Size = New System.Drawing.Size(340, 30)
        Me.btnGetPrintSetting2.TabIndex = 44
        Me.btnGetPrintSetting2.Text = "他の先生の印刷・Excel出力の設定を読み込む"
        Me.btnGetPrintSetting2.UseVisualStyleBackColor = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.pnlPaper2)
        Me.GroupBox10.Controls.Add(Me.pnlFont2)
        Me.GroupBox10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox10.Location = New System.Drawing.Point(6, 186)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(577, 204)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "〇〇形式"
        '
        'pnlPaper2
        '
        Me.pnlPaper2.Controls.Add(Me.cmbPaper2)
        Me.pnlPaper2.Controls.Add(Me.cmbLayout2)
        Me.pnlPaper2.Controls.Add(Me.Label19)
        Me.pnlPaper2.Controls.Add(Me.Label18)
        Me.pnlPaper2.Location = New System.Drawing.Point(15, 19)
        Me.pnlPaper2.Name = "pnlPaper2"
        Me.pnlPaper2.Size = New System.Drawing.Size(211, 66)
        Me.pnlPaper2.TabIndex = 2
        '
        'cmbPaper2
        '
        Me.cmbPaper2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPaper2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaper2.FirstBrank = False
        Me.cmbPaper2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaper2.ForeColor = System.Drawing.Color.Black
        Me.cmbPaper2.FormattingEnabled = True
        Me.cmbPaper2.ItemHeight = 18
        Me.cmbPaper2.Location = New System.Drawing.Point(114, 4)
        Me.cmbPaper2.Name = "cmbPaper2"
        Me.cmbPaper2.Size = New System.Drawing.Size(73, 24)
        Me.cmbPaper2.TabIndex = 0
        Me.cmbPaper2.Value = ""
        Me.cmbPaper2.格納場所 = "用紙サイズ２"
        '
        'cmbLayout2
        '
        Me.cmbLayout2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbLayout2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLayout2.Enabled = False
        Me.cmbLayout2.FirstBrank = False
        Me.cmbLayout2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLayout2.ForeColor = System.Drawing.Color.Black
        Me.cmbLayout2.FormattingEnabled = True
        Me.cmbLayout2.ItemHeight = 18
        Me.cmbLayout2.Location = New System.Drawing.Point(114, 34)
        Me.cmbLayout2.Name = "cmbLayout2"
        Me.cmbLayout2.Size = New System.Drawing.Size(73, 24)
        Me.cmbLayout2.TabIndex = 1
        Me.cmbLayout2.Value = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(3, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "・用紙サイズ："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(3, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "・用紙の向き："
        '
        'pnlFont2
        '
        Me.pnlFont2.Controls.Add(Me.Label21)
        Me.pnlFont2.Controls.Add(Me.Label17)
        Me.pnlFont2.Controls.Add(Me.cmbMemoFont2)
        Me.pnlFont2.Controls.Add(Me.Label3)
        Me.pnlFont2.Controls.Add(Me.cmbSyuuanFont2)
        Me.pnlFont2.Location = New System.Drawing.Point(15, 91)
        Me.pnlFont2.Name = "pnlFont2"
        Me.pnlFont2.Size = New System.Drawing.Size(284, 98)
        Me.pnlFont2.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(3, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(119, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "・フォントサイズ"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(27, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "週案："
        '
        'cmbMemoFont2
        '
        Me.cmbMemoFont2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMemoFont2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMemoFont2.FirstBrank = False
        Me.cmbMemoFont2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMemoFont2.ForeColor = System.Drawing.Color.Black
        Me.cmbMemoFont2.FormattingEnabled = True
        Me.cmbMemoFont2.ItemHeight = 18
        Me.cmbMemoFont2.Location = New System.Drawing.Point(82, 55)
        Me.cmbMemoFont2.Name = "cmbMemoFont2"
        Me.cmbMemoFont2.SelectedValue = 0!
        Me.cmbMemoFont2.Size = New System.Drawing.Size(73, 24)
        Me.cmbMemoFont2.TabIndex = 1
        Me.cmbMemoFont2.Value = ""
        Me.cmbMemoFont2.格納場所 = "メモフォントサイズ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(27, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "メモ："
        '
        'cmbSyuuanFont2
        '
        Me.cmbSyuuanFont2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSyuuanFont2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSyuuanFont2.FirstBrank = False
        Me.cmbSyuuanFont2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSyuuanFont2.ForeColor = System.Drawing.Color.Black
        Me.cmbSyuuanFont2.FormattingEnabled = True
        Me.cmbSyuuanFont2.ItemHeight = 18
        Me.cmbSyuuanFont2.Location = New System.Drawing.Point(82, 26)
        Me.cmbSyuuanFont2.Name = "cmbSyuuanFont2"
        Me.cmbSyuuanFont2.SelectedValue = 0!
        Me.cmbSyuuanFont2.Size = New System.Drawing.Size(73, 24)
        Me.cmbSyuuanFont2.TabIndex = 0
        Me.cmbSyuuanFont2.Value = ""
        Me.cmbSyuuanFont2.格納場所 = "週案フォントサイズ"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cmbOption2)
        Me.GroupBox11.Controls.Add(Me.chkOption2)
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox3)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox4)
        Me.GroupBox11.Controls.Add(Me.Label29)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox5)
        Me.GroupBox11.Controls.Add(Me.Label28)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox6)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox7)
        Me.GroupBox11.Controls.Add(Me.Label25)
        Me.GroupBox11.Controls.Add(Me.chkChangeColor2)
        Me.GroupBox11.Controls.Add(Me.Panel13)
        Me.GroupBox11.Controls.Add(Me.chkKenin2)
        Me.GroupBox11.Controls.Add(Me.txtTeacher2)
        Me.GroupBox11.Controls.Add(Me.SyuuanCheckBox2)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox10)
        Me.GroupBox11.Controls.Add(Me.txtSyuuan2)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox11)
        Me.GroupBox11.Controls.Add(Me.txtSyuuan4)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox12)
        Me.GroupBox11.Controls.Add(Me.txtJisuu2)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox13)
        Me.GroupBox11.Controls.Add(Me.txtJisuu4)
        Me.GroupBox11.Controls.Add(Me.ComCheckBox14)
        Me.GroupBox11.Controls.Add(Me.txtKumi2)
        Me.GroupBox11.Controls.Add(Me.chkMemo2)
        Me.GroupBox11.Controls.Add(Me.ComEdit7)
        Me.GroupBox11.Controls.Add(Me.ComEdit2)
        Me.GroupBox11.Controls.Add(Me.ComEdit6)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.ComEdit5)
        Me.GroupBox11.Controls.Add(Me.Panel12)
        Me.GroupBox11.Controls.Add(Me.ComEdit4)
        Me.GroupBox11.Controls.Add(Me.Panel11)
        Me.GroupBox11.Controls.Add(Me.ComEdit3)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox11.Location = New System.Drawing.Point(589, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(575, 477)
        Me.GroupBox11.TabIndex = 3
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "〇〇オプション"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(171, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(273, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "日別メモは必ず週案ページに印刷されます"
        '
        'ComCheckBox3
        '
        Me.ComCheckBox3.AutoSize = True
        Me.ComCheckBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox3.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox3.Location = New System.Drawing.Point(395, 300)
        Me.ComCheckBox3.Name = "ComCheckBox3"
        Me.ComCheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox3.TabIndex = 22
        Me.ComCheckBox3.UseVisualStyleBackColor = True
        Me.ComCheckBox3.格納場所 = "検印欄３"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(18, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 13)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "・先生名："
        '
        'ComCheckBox4
        '
        Me.ComCheckBox4.AutoSize = True
        Me.ComCheckBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox4.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox4.Location = New System.Drawing.Point(220, 331)
        Me.ComCheckBox4.Name = "ComCheckBox4"
        Me.ComCheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox4.TabIndex = 26
        Me.ComCheckBox4.UseVisualStyleBackColor = True
        Me.ComCheckBox4.格納場所 = "検印欄５"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(18, 57)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 13)
        Me.Label29.TabIndex = 11
        Me.Label29.Text = "・組名："
        '
        'ComCheckBox5
        '
        Me.ComCheckBox5.AutoSize = True
        Me.ComCheckBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox5.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox5.Location = New System.Drawing.Point(220, 300)
        Me.ComCheckBox5.Name = "ComCheckBox5"
        Me.ComCheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox5.TabIndex = 20
        Me.ComCheckBox5.UseVisualStyleBackColor = True
        Me.ComCheckBox5.格納場所 = "検印欄２"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(18, 87)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 13)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "・週案："
        '
        'ComCheckBox6
        '
        Me.ComCheckBox6.AutoSize = True
        Me.ComCheckBox6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox6.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox6.Location = New System.Drawing.Point(46, 331)
        Me.ComCheckBox6.Name = "ComCheckBox6"
        Me.ComCheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox6.TabIndex = 24
        Me.ComCheckBox6.UseVisualStyleBackColor = True
        Me.ComCheckBox6.格納場所 = "検印欄４"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(18, 117)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 13)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "・時数："
        '
        'ComCheckBox7
        '
        Me.ComCheckBox7.AutoSize = True
        Me.ComCheckBox7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox7.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox7.Location = New System.Drawing.Point(46, 300)
        Me.ComCheckBox7.Name = "ComCheckBox7"
        Me.ComCheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox7.TabIndex = 18
        Me.ComCheckBox7.UseVisualStyleBackColor = True
        Me.ComCheckBox7.格納場所 = "検印欄１"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(18, 392)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 13)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "・時数の表記"
        '
        'chkChangeColor2
        '
        Me.chkChangeColor2.AutoSize = True
        Me.chkChangeColor2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkChangeColor2.ForeColor = System.Drawing.Color.Black
        Me.chkChangeColor2.Location = New System.Drawing.Point(28, 454)
        Me.chkChangeColor2.Name = "chkChangeColor2"
        Me.chkChangeColor2.Size = New System.Drawing.Size(320, 17)
        Me.chkChangeColor2.TabIndex = 30
        Me.chkChangeColor2.Text = "実施時に予定から変更された時間を色分けする"
        Me.chkChangeColor2.UseVisualStyleBackColor = True
        Me.chkChangeColor2.格納場所 = "色分け"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.rdbHun2)
        Me.Panel13.Controls.Add(Me.rdbBunsu2)
        Me.Panel13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel13.ForeColor = System.Drawing.Color.Black
        Me.Panel13.Location = New System.Drawing.Point(38, 413)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(427, 32)
        Me.Panel13.TabIndex = 29
        '
        'SyuuanCheckBox2
        '
        Me.SyuuanCheckBox2.AutoSize = True
        Me.SyuuanCheckBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyuuanCheckBox2.ForeColor = System.Drawing.Color.Black
        Me.SyuuanCheckBox2.Location = New System.Drawing.Point(333, 222)
        Me.SyuuanCheckBox2.Name = "SyuuanCheckBox2"
        Me.SyuuanCheckBox2.Size = New System.Drawing.Size(54, 17)
        Me.SyuuanCheckBox2.TabIndex = 12
        Me.SyuuanCheckBox2.Text = "日曜"
        Me.SyuuanCheckBox2.UseVisualStyleBackColor = True
        Me.SyuuanCheckBox2.格納場所 = "日曜"
        '
        'ComCheckBox10
        '
        Me.ComCheckBox10.AutoSize = True
        Me.ComCheckBox10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox10.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox10.Location = New System.Drawing.Point(257, 222)
        Me.ComCheckBox10.Name = "ComCheckBox10"
        Me.ComCheckBox10.Size = New System.Drawing.Size(54, 17)
        Me.ComCheckBox10.TabIndex = 11
        Me.ComCheckBox10.Text = "土曜"
        Me.ComCheckBox10.UseVisualStyleBackColor = True
        Me.ComCheckBox10.格納場所 = "土曜"
        '
        'ComCheckBox11
        '
        Me.ComCheckBox11.AutoSize = True
        Me.ComCheckBox11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox11.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox11.Location = New System.Drawing.Point(28, 222)
        Me.ComCheckBox11.Name = "ComCheckBox11"
        Me.ComCheckBox11.Size = New System.Drawing.Size(124, 17)
        Me.ComCheckBox11.TabIndex = 9
        Me.ComCheckBox11.Text = "朝学習／帯時間"
        Me.ComCheckBox11.UseVisualStyleBackColor = True
        Me.ComCheckBox11.格納場所 = "ミニコマ"
        '
        'ComCheckBox12
        '
        Me.ComCheckBox12.AutoSize = True
        Me.ComCheckBox12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox12.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox12.Location = New System.Drawing.Point(257, 248)
        Me.ComCheckBox12.Name = "ComCheckBox12"
        Me.ComCheckBox12.Size = New System.Drawing.Size(124, 17)
        Me.ComCheckBox12.TabIndex = 16
        Me.ComCheckBox12.Text = "授業時間（分）"
        Me.ComCheckBox12.UseVisualStyleBackColor = True
        Me.ComCheckBox12.格納場所 = "配当分数"
        '
        'ComCheckBox13
        '
        Me.ComCheckBox13.AutoSize = True
        Me.ComCheckBox13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox13.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox13.Location = New System.Drawing.Point(28, 248)
        Me.ComCheckBox13.Name = "ComCheckBox13"
        Me.ComCheckBox13.Size = New System.Drawing.Size(68, 17)
        Me.ComCheckBox13.TabIndex = 13
        Me.ComCheckBox13.Text = "めあて"
        Me.ComCheckBox13.UseVisualStyleBackColor = True
        Me.ComCheckBox13.格納場所 = "めあて"
        '
        'ComCheckBox14
        '
        Me.ComCheckBox14.AutoSize = True
        Me.ComCheckBox14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox14.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox14.Location = New System.Drawing.Point(169, 222)
        Me.ComCheckBox14.Name = "ComCheckBox14"
        Me.ComCheckBox14.Size = New System.Drawing.Size(54, 17)
        Me.ComCheckBox14.TabIndex = 10
        Me.ComCheckBox14.Text = "行事"
        Me.ComCheckBox14.UseVisualStyleBackColor = True
        Me.ComCheckBox14.格納場所 = "行事"
        '
        'txtKumi2
        '
        Me.txtKumi2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKumi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKumi2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.txtKumi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKumi2.ForeColor = System.Drawing.Color.Black
        Me.txtKumi2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKumi2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKumi2.Location = New System.Drawing.Point(97, 51)
        Me.txtKumi2.MaxLength = 10
        Me.txtKumi2.Name = "txtKumi2"
        Me.txtKumi2.NoChangeBackColor = False
        Me.txtKumi2.ScrollBarControl = True
        Me.txtKumi2.ShowContextMenu = False
        Me.txtKumi2.Size = New System.Drawing.Size(113, 24)
        Me.txtKumi2.TabIndex = 1
        Me.txtKumi2.TagSave = False
        Me.txtKumi2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKumi2.WordWrap = False
        Me.txtKumi2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.txtKumi2.格納場所 = "組名"
        '
        'chkMemo2
        '
        Me.chkMemo2.AutoSize = True
        Me.chkMemo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMemo2.ForeColor = System.Drawing.Color.Black
        Me.chkMemo2.Location = New System.Drawing.Point(28, 147)
        Me.chkMemo2.Name = "chkMemo2"
        Me.chkMemo2.Size = New System.Drawing.Size(68, 17)
        Me.chkMemo2.TabIndex = 6
        Me.chkMemo2.Text = "メモ："
        Me.chkMemo2.UseVisualStyleBackColor = True
        Me.chkMemo2.値連携１ = Me.chkMemo1
        Me.chkMemo2.格納場所 = "メモ"
        '
        'ComEdit7
        '
        Me.ComEdit7.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit7.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.ComEdit7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ComEdit7.ForeColor = System.Drawing.Color.Black
        Me.ComEdit7.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit7.Location = New System.Drawing.Point(97, 141)
        Me.ComEdit7.MaxLength = 20
        Me.ComEdit7.Name = "ComEdit7"
        Me.ComEdit7.NoChangeBackColor = False
        Me.ComEdit7.ScrollBarControl = True
        Me.ComEdit7.ShowContextMenu = False
        Me.ComEdit7.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit7.TabIndex = 7
        Me.ComEdit7.TagSave = False
        Me.ComEdit7.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit7.WordWrap = False
        Me.ComEdit7.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.ComEdit7.格納場所 = "メモタイトル"
        '
        'ComEdit2
        '
        Me.ComEdit2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit2.BackColor = System.Drawing.SystemColors.Window
        Me.ComEdit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.ComEdit2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit2.ForeColor = System.Drawing.Color.Black
        Me.ComEdit2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit2.LengthAsByte = True
        Me.ComEdit2.Location = New System.Drawing.Point(417, 294)
        Me.ComEdit2.MaxLength = 10
        Me.ComEdit2.Name = "ComEdit2"
        Me.ComEdit2.NoChangeBackColor = False
        Me.ComEdit2.ScrollBarControl = True
        Me.ComEdit2.ShowContextMenu = False
        Me.ComEdit2.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit2.TabIndex = 23
        Me.ComEdit2.TagSave = False
        Me.ComEdit2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit2.WordWrap = False
        Me.ComEdit2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.ComEdit2.格納場所 = "検印欄３内容"
        '
        'ComEdit6
        '
        Me.ComEdit6.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit6.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.ComEdit6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit6.ForeColor = System.Drawing.Color.Black
        Me.ComEdit6.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit6.LengthAsByte = True
        Me.ComEdit6.Location = New System.Drawing.Point(68, 294)
        Me.ComEdit6.MaxLength = 10
        Me.ComEdit6.Name = "ComEdit6"
        Me.ComEdit6.NoChangeBackColor = False
        Me.ComEdit6.ScrollBarControl = True
        Me.ComEdit6.ShowContextMenu = False
        Me.ComEdit6.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit6.TabIndex = 19
        Me.ComEdit6.TagSave = False
        Me.ComEdit6.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit6.WordWrap = False
        Me.ComEdit6.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.ComEdit6.格納場所 = "検印欄１内容"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(41, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "検印欄の表示："
        '
        'ComEdit5
        '
        Me.ComEdit5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit5.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Minimum
        Me.ComEdit5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit5.ForeColor = System.Drawing.Color.Black
        Me.ComEdit5.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit5.LengthAsByte = True
        Me.ComEdit5.Location = New System.Drawing.Point(68, 325)
        Me.ComEdit5.MaxLength = 10
        Me.ComEdit5.Name = "ComEdit5"
        Me.ComEdit5.NoChangeBackColor = False
        Me.ComEdit5.ScrollBarControl = True
        Me.ComEdit5.ShowContextMenu = False
        Me.ComEdit5.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit5.TabIndex = 25
        Me.ComEdit5.TagSave = False
        Me.ComEdit5.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit5.WordWrap = False
        Me.ComEdit5.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        Me.ComEdit5.格納場所 = "検印欄４内容"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.rdbPage2)
        Me.Panel12.Controls.Add(Me.rdbPage1)
        Me.Panel12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel12.ForeColor = System.Drawing.Color.Black
        Me.Panel12.Location = New System.Drawing.Point(148, 169)
        Me.Panel12.Name = "Panel12"
    End Sub

End Class

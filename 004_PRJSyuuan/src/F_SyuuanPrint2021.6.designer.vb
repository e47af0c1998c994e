Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'chkKamoku2
        '
        Me.chkKamoku2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku2.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku2.Location = New System.Drawing.Point(23, 40)
        Me.chkKamoku2.Name = "chkKamoku2"
        Me.chkKamoku2.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku2.TabIndex = 1
        Me.chkKamoku2.Text = "道徳内容項目"
        Me.chkKamoku2.UseVisualStyleBackColor = True
        '
        'chkKamoku5
        '
        Me.chkKamoku5.AutoSize = True
        Me.chkKamoku5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku5.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku5.Location = New System.Drawing.Point(23, 112)
        Me.chkKamoku5.Name = "chkKamoku5"
        Me.chkKamoku5.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku5.TabIndex = 2
        Me.chkKamoku5.Text = "道徳内容項目"
        Me.chkKamoku5.UseVisualStyleBackColor = True
        '
        'chkKamoku3
        '
        Me.chkKamoku3.AutoSize = True
        Me.chkKamoku3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku3.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku3.Location = New System.Drawing.Point(23, 64)
        Me.chkKamoku3.Name = "chkKamoku3"
        Me.chkKamoku3.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku3.TabIndex = 2
        Me.chkKamoku3.Text = "道徳内容項目"
        Me.chkKamoku3.UseVisualStyleBackColor = True
        '
        'chkKamoku4
        '
        Me.chkKamoku4.AutoSize = True
        Me.chkKamoku4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku4.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku4.Location = New System.Drawing.Point(23, 88)
        Me.chkKamoku4.Name = "chkKamoku4"
        Me.chkKamoku4.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku4.TabIndex = 3
        Me.chkKamoku4.Text = "道徳内容項目"
        Me.chkKamoku4.UseVisualStyleBackColor = True
        '
        'grpPaper3
        '
        Me.grpPaper3.Controls.Add(Me.Label37)
        Me.grpPaper3.Controls.Add(Me.cmbLayout3)
        Me.grpPaper3.Controls.Add(Me.Label36)
        Me.grpPaper3.Controls.Add(Me.cmbPaper5)
        Me.grpPaper3.Controls.Add(Me.cmbPaper3)
        Me.grpPaper3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpPaper3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpPaper3.Location = New System.Drawing.Point(6, 255)
        Me.grpPaper3.Name = "grpPaper3"
        Me.grpPaper3.Size = New System.Drawing.Size(577, 95)
        Me.grpPaper3.TabIndex = 1
        Me.grpPaper3.TabStop = False
        Me.grpPaper3.Text = "〇〇形式"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(24, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(105, 13)
        Me.Label37.TabIndex = 21
        Me.Label37.Text = "・用紙サイズ："
        '
        'cmbLayout3
        '
        Me.cmbLayout3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbLayout3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLayout3.FirstBrank = False
        Me.cmbLayout3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLayout3.ForeColor = System.Drawing.Color.Black
        Me.cmbLayout3.FormattingEnabled = True
        Me.cmbLayout3.ItemHeight = 18
        Me.cmbLayout3.Location = New System.Drawing.Point(135, 52)
        Me.cmbLayout3.Name = "cmbLayout3"
        Me.cmbLayout3.Size = New System.Drawing.Size(73, 24)
        Me.cmbLayout3.TabIndex = 1
        Me.cmbLayout3.Value = ""
        Me.cmbLayout3.格納場所 = "用紙向き３"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(23, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(105, 13)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "・用紙の向き："
        '
        'cmbPaper5
        '
        Me.cmbPaper5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPaper5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaper5.FirstBrank = False
        Me.cmbPaper5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaper5.ForeColor = System.Drawing.Color.Black
        Me.cmbPaper5.FormattingEnabled = True
        Me.cmbPaper5.ItemHeight = 18
        Me.cmbPaper5.Location = New System.Drawing.Point(226, 21)
        Me.cmbPaper5.Name = "cmbPaper5"
        Me.cmbPaper5.Size = New System.Drawing.Size(73, 24)
        Me.cmbPaper5.TabIndex = 0
        Me.cmbPaper5.Value = ""
        '
        'cmbPaper3
        '
        Me.cmbPaper3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbPaper3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaper3.FirstBrank = False
        Me.cmbPaper3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaper3.ForeColor = System.Drawing.Color.Black
        Me.cmbPaper3.FormattingEnabled = True
        Me.cmbPaper3.ItemHeight = 18
        Me.cmbPaper3.Location = New System.Drawing.Point(135, 21)
        Me.cmbPaper3.Name = "cmbPaper3"
        Me.cmbPaper3.Size = New System.Drawing.Size(73, 24)
        Me.cmbPaper3.TabIndex = 0
        Me.cmbPaper3.Value = ""
        Me.cmbPaper3.格納場所 = "用紙サイズ３"
        '
        'grpJisuu
        '
        Me.grpJisuu.Controls.Add(Me.pnlHansei)
        Me.grpJisuu.Controls.Add(Me.Panel1)
        Me.grpJisuu.Controls.Add(Me.pnlZanJisuu)
        Me.grpJisuu.Controls.Add(Me.pnlJisuuHyoki)
        Me.grpJisuu.Controls.Add(Me.pnlKenin)
        Me.grpJisuu.Controls.Add(Me.Label39)
        Me.grpJisuu.Controls.Add(Me.Label38)
        Me.grpJisuu.Controls.Add(Me.txtTeacher3)
        Me.grpJisuu.Controls.Add(Me.txtKumi3)
        Me.grpJisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpJisuu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpJisuu.Location = New System.Drawing.Point(589, 6)
        Me.grpJisuu.Name = "grpJisuu"
        Me.grpJisuu.Size = New System.Drawing.Size(582, 467)
        Me.grpJisuu.TabIndex = 2
        Me.grpJisuu.TabStop = False
        Me.grpJisuu.Text = "〇〇オプション"
        '
        'pnlHansei
        '
        Me.pnlHansei.Controls.Add(Me.chkHansei2)
        Me.pnlHansei.Controls.Add(Me.chkHansei1)
        Me.pnlHansei.Location = New System.Drawing.Point(11, 318)
        Me.pnlHansei.Name = "pnlHansei"
        Me.pnlHansei.Size = New System.Drawing.Size(544, 36)
        Me.pnlHansei.TabIndex = 2
        Me.pnlHansei.Visible = False
        '
        'chkHansei2
        '
        Me.chkHansei2.AutoSize = True
        Me.chkHansei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chkHansei2.ForeColor = System.Drawing.Color.Black
        Me.chkHansei2.Location = New System.Drawing.Point(97, 10)
        Me.chkHansei2.Name = "chkHansei2"
        Me.chkHansei2.Size = New System.Drawing.Size(152, 17)
        Me.chkHansei2.TabIndex = 1
        Me.chkHansei2.Text = "学習指導実施時数表"
        Me.chkHansei2.UseVisualStyleBackColor = True
        Me.chkHansei2.格納場所 = "学習指導実施時数表出力"
        '
        'chkHansei1
        '
        Me.chkHansei1.AutoSize = True
        Me.chkHansei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chkHansei1.ForeColor = System.Drawing.Color.Black
        Me.chkHansei1.Location = New System.Drawing.Point(13, 10)
        Me.chkHansei1.Name = "chkHansei1"
        Me.chkHansei1.Size = New System.Drawing.Size(68, 17)
        Me.chkHansei1.TabIndex = 0
        Me.chkHansei1.Text = "反省録"
        Me.chkHansei1.UseVisualStyleBackColor = True
        Me.chkHansei1.格納場所 = "反省録出力"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkColor)
        Me.Panel1.Controls.Add(Me.chkDotoku)
        Me.Panel1.Controls.Add(Me.chkDate)
        Me.Panel1.Location = New System.Drawing.Point(11, 283)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(544, 36)
        Me.Panel1.TabIndex = 2
        Me.Panel1.Visible = False
        '
        'chkColor
        '
        Me.chkColor.AutoSize = True
        Me.chkColor.Checked = True
        Me.chkColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkColor.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chkColor.ForeColor = System.Drawing.Color.Black
        Me.chkColor.Location = New System.Drawing.Point(220, 10)
        Me.chkColor.Name = "chkColor"
        Me.chkColor.Size = New System.Drawing.Size(180, 17)
        Me.chkColor.TabIndex = 2
        Me.chkColor.Text = "カテゴリーに色を付ける"
        Me.chkColor.UseVisualStyleBackColor = True
        Me.chkColor.格納場所 = "月別単元配当表_カテゴリー色付け"
        '
        'chkDotoku
        '
        Me.chkDotoku.AutoSize = True
        Me.chkDotoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chkDotoku.ForeColor = System.Drawing.Color.Black
        Me.chkDotoku.Location = New System.Drawing.Point(97, 10)
        Me.chkDotoku.Name = "chkDotoku"
        Me.chkDotoku.Size = New System.Drawing.Size(110, 17)
        Me.chkDotoku.TabIndex = 1
        Me.chkDotoku.Text = "道徳内容項目"
        Me.chkDotoku.UseVisualStyleBackColor = True
        Me.chkDotoku.格納場所 = "月別単元配当表_道徳内容項目"
        '
        'chkDate
        '
        Me.chkDate.AutoSize = True
        Me.chkDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.chkDate.ForeColor = System.Drawing.Color.Black
        Me.chkDate.Location = New System.Drawing.Point(13, 10)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Size = New System.Drawing.Size(68, 17)
        Me.chkDate.TabIndex = 0
        Me.chkDate.Text = "出力日"
        Me.chkDate.UseVisualStyleBackColor = True
        Me.chkDate.格納場所 = "月別単元配当表_出力日"
        '
        'pnlZanJisuu
        '
        Me.pnlZanJisuu.Controls.Add(Me.Label41)
        Me.pnlZanJisuu.Controls.Add(Me.Panel15)
        Me.pnlZanJisuu.Location = New System.Drawing.Point(11, 227)
        Me.pnlZanJisuu.Name = "pnlZanJisuu"
        Me.pnlZanJisuu.Size = New System.Drawing.Size(544, 58)
        Me.pnlZanJisuu.TabIndex = 4
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(7, 11)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(105, 13)
        Me.Label41.TabIndex = 25
        Me.Label41.Text = "・残時数表示："
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.ComRadioButton3)
        Me.Panel15.Controls.Add(Me.rdbJisuuType1)
        Me.Panel15.Location = New System.Drawing.Point(26, 29)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(433, 28)
        Me.Panel15.TabIndex = 16
        '
        'ComRadioButton3
        '
        Me.ComRadioButton3.AutoSize = True
        Me.ComRadioButton3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComRadioButton3.ForeColor = System.Drawing.Color.Black
        Me.ComRadioButton3.Location = New System.Drawing.Point(143, 4)
        Me.ComRadioButton3.Name = "ComRadioButton3"
        Me.ComRadioButton3.Size = New System.Drawing.Size(151, 17)
        Me.ComRadioButton3.TabIndex = 3
        Me.ComRadioButton3.Text = "標準時数と実施の差"
        Me.ComRadioButton3.UseVisualStyleBackColor = True
        Me.ComRadioButton3.オンの値 = 1
        Me.ComRadioButton3.格納場所 = "予定_標準時数"
        '
        'rdbJisuuType1
        '
        Me.rdbJisuuType1.AutoSize = True
        Me.rdbJisuuType1.Checked = True
        Me.rdbJisuuType1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbJisuuType1.ForeColor = System.Drawing.Color.Black
        Me.rdbJisuuType1.Location = New System.Drawing.Point(5, 4)
        Me.rdbJisuuType1.Name = "rdbJisuuType1"
        Me.rdbJisuuType1.Size = New System.Drawing.Size(123, 17)
        Me.rdbJisuuType1.TabIndex = 2
        Me.rdbJisuuType1.TabStop = True
        Me.rdbJisuuType1.Text = "予定と実施の差"
        Me.rdbJisuuType1.UseVisualStyleBackColor = True
        Me.rdbJisuuType1.格納場所 = "予定_標準時数"
        '
        'pnlJisuuHyoki
        '
        Me.pnlJisuuHyoki.Controls.Add(Me.Label45)
        Me.pnlJisuuHyoki.Controls.Add(Me.Panel18)
        Me.pnlJisuuHyoki.Location = New System.Drawing.Point(11, 166)
        Me.pnlJisuuHyoki.Name = "pnlJisuuHyoki"
        Me.pnlJisuuHyoki.Size = New System.Drawing.Size(544, 62)
        Me.pnlJisuuHyoki.TabIndex = 3
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(7, 9)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(105, 13)
        Me.Label45.TabIndex = 39
        Me.Label45.Text = "・時数の表記："
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.rdbHun3)
        Me.Panel18.Controls.Add(Me.rdbBunsu3)
        Me.Panel18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel18.ForeColor = System.Drawing.Color.Black
        Me.Panel18.Location = New System.Drawing.Point(26, 30)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(427, 32)
        Me.Panel18.TabIndex = 15
        '
        'pnlKenin
        '
        Me.pnlKenin.Controls.Add(Me.chkKenin3)
        Me.pnlKenin.Controls.Add(Me.ComCheckBox18)
        Me.pnlKenin.Controls.Add(Me.ComCheckBox17)
        Me.pnlKenin.Controls.Add(Me.ComEdit13)
        Me.pnlKenin.Controls.Add(Me.ComCheckBox16)
        Me.pnlKenin.Controls.Add(Me.ComEdit14)
        Me.pnlKenin.Controls.Add(Me.ComCheckBox2)
        Me.pnlKenin.Controls.Add(Me.ComEdit15)
        Me.pnlKenin.Controls.Add(Me.ComEdit17)
        Me.pnlKenin.Controls.Add(Me.ComCheckBox1)
        Me.pnlKenin.Controls.Add(Me.ComEdit16)
        Me.pnlKenin.Location = New System.Drawing.Point(11, 82)
        Me.pnlKenin.Name = "pnlKenin"
        Me.pnlKenin.Size = New System.Drawing.Size(544, 85)
        Me.pnlKenin.TabIndex = 2
        '
        'ComCheckBox18
        '
        Me.ComCheckBox18.AutoSize = True
        Me.ComCheckBox18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox18.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox18.Location = New System.Drawing.Point(27, 28)
        Me.ComCheckBox18.Name = "ComCheckBox18"
        Me.ComCheckBox18.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox18.TabIndex = 5
        Me.ComCheckBox18.UseVisualStyleBackColor = True
        Me.ComCheckBox18.格納場所 = "検印欄１"
        '
        'ComCheckBox17
        '
        Me.ComCheckBox17.AutoSize = True
        Me.ComCheckBox17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox17.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox17.Location = New System.Drawing.Point(27, 59)
        Me.ComCheckBox17.Name = "ComCheckBox17"
        Me.ComCheckBox17.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox17.TabIndex = 11
        Me.ComCheckBox17.UseVisualStyleBackColor = True
        Me.ComCheckBox17.格納場所 = "検印欄４"
        '
        'ComEdit13
        '
        Me.ComEdit13.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit13.BackColor = System.Drawing.SystemColors.Window
        Me.ComEdit13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit13.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit13.ForeColor = System.Drawing.Color.Black
        Me.ComEdit13.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit13.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit13.LengthAsByte = True
        Me.ComEdit13.Location = New System.Drawing.Point(398, 22)
        Me.ComEdit13.MaxLength = 10
        Me.ComEdit13.Name = "ComEdit13"
        Me.ComEdit13.NoChangeBackColor = False
        Me.ComEdit13.ScrollBarControl = True
        Me.ComEdit13.ShowContextMenu = False
        Me.ComEdit13.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit13.TabIndex = 10
        Me.ComEdit13.TagSave = False
        Me.ComEdit13.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit13.WordWrap = False
        Me.ComEdit13.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit13.格納場所 = "検印欄３内容"
        '
        'ComCheckBox16
        '
        Me.ComCheckBox16.AutoSize = True
        Me.ComCheckBox16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox16.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox16.Location = New System.Drawing.Point(201, 28)
        Me.ComCheckBox16.Name = "ComCheckBox16"
        Me.ComCheckBox16.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox16.TabIndex = 7
        Me.ComCheckBox16.UseVisualStyleBackColor = True
        Me.ComCheckBox16.格納場所 = "検印欄２"
        '
        'ComEdit14
        '
        Me.ComEdit14.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit14.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit14.ForeColor = System.Drawing.Color.Black
        Me.ComEdit14.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit14.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit14.LengthAsByte = True
        Me.ComEdit14.Location = New System.Drawing.Point(223, 53)
        Me.ComEdit14.MaxLength = 10
        Me.ComEdit14.Name = "ComEdit14"
        Me.ComEdit14.NoChangeBackColor = False
        Me.ComEdit14.ScrollBarControl = True
        Me.ComEdit14.ShowContextMenu = False
        Me.ComEdit14.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit14.TabIndex = 14
        Me.ComEdit14.TagSave = False
        Me.ComEdit14.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit14.WordWrap = False
        Me.ComEdit14.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit14.格納場所 = "検印欄５内容"
        '
        'ComCheckBox2
        '
        Me.ComCheckBox2.AutoSize = True
        Me.ComCheckBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox2.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox2.Location = New System.Drawing.Point(201, 59)
        Me.ComCheckBox2.Name = "ComCheckBox2"
        Me.ComCheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox2.TabIndex = 13
        Me.ComCheckBox2.UseVisualStyleBackColor = True
        Me.ComCheckBox2.格納場所 = "検印欄５"
        '
        'ComEdit15
        '
        Me.ComEdit15.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit15.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit15.ForeColor = System.Drawing.Color.Black
        Me.ComEdit15.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit15.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit15.LengthAsByte = True
        Me.ComEdit15.Location = New System.Drawing.Point(223, 22)
        Me.ComEdit15.MaxLength = 10
        Me.ComEdit15.Name = "ComEdit15"
        Me.ComEdit15.NoChangeBackColor = False
        Me.ComEdit15.ScrollBarControl = True
        Me.ComEdit15.ShowContextMenu = False
        Me.ComEdit15.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit15.TabIndex = 8
        Me.ComEdit15.TagSave = False
        Me.ComEdit15.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit15.WordWrap = False
        Me.ComEdit15.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit15.格納場所 = "検印欄２内容"
        '
        'ComEdit17
        '
        Me.ComEdit17.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit17.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit17.ForeColor = System.Drawing.Color.Black
        Me.ComEdit17.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit17.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit17.LengthAsByte = True
        Me.ComEdit17.Location = New System.Drawing.Point(49, 22)
        Me.ComEdit17.MaxLength = 10
        Me.ComEdit17.Name = "ComEdit17"
        Me.ComEdit17.NoChangeBackColor = False
        Me.ComEdit17.ScrollBarControl = True
        Me.ComEdit17.ShowContextMenu = False
        Me.ComEdit17.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit17.TabIndex = 6
        Me.ComEdit17.TagSave = False
        Me.ComEdit17.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit17.WordWrap = False
        Me.ComEdit17.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit17.格納場所 = "検印欄１内容"
        '
        'ComCheckBox1
        '
        Me.ComCheckBox1.AutoSize = True
        Me.ComCheckBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox1.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox1.Location = New System.Drawing.Point(376, 28)
        Me.ComCheckBox1.Name = "ComCheckBox1"
        Me.ComCheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox1.TabIndex = 9
        Me.ComCheckBox1.UseVisualStyleBackColor = True
        Me.ComCheckBox1.格納場所 = "検印欄３"
        '
        'ComEdit16
        '
        Me.ComEdit16.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit16.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit16.ForeColor = System.Drawing.Color.Black
        Me.ComEdit16.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit16.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit16.LengthAsByte = True
        Me.ComEdit16.Location = New System.Drawing.Point(49, 53)
        Me.ComEdit16.MaxLength = 10
        Me.ComEdit16.Name = "ComEdit16"
        Me.ComEdit16.NoChangeBackColor = False
        Me.ComEdit16.ScrollBarControl = True
        Me.ComEdit16.ShowContextMenu = False
        Me.ComEdit16.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit16.TabIndex = 12
        Me.ComEdit16.TagSave = False
        Me.ComEdit16.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit16.WordWrap = False
        Me.ComEdit16.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit16.格納場所 = "検印欄４内容"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(18, 27)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(77, 13)
        Me.Label39.TabIndex = 26
        Me.Label39.Text = "・先生名："
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(18, 57)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 13)
        Me.Label38.TabIndex = 25
        Me.Label38.Text = "・組名："
        '
        'txtTeacher3
        '
        Me.txtTeacher3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTeacher3.BackColor = System.Drawing.SystemColors.Window
        Me.txtTeacher3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTeacher3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtTeacher3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtTeacher3.ForeColor = System.Drawing.Color.Black
        Me.txtTeacher3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtTeacher3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTeacher3.Location = New System.Drawing.Point(103, 22)
        Me.txtTeacher3.MaxLength = 15
        Me.txtTeacher3.Name = "txtTeacher3"
        Me.txtTeacher3.NoChangeBackColor = False
        Me.txtTeacher3.ScrollBarControl = True
        Me.txtTeacher3.ShowContextMenu = False
        Me.txtTeacher3.Size = New System.Drawing.Size(281, 24)
        Me.txtTeacher3.TabIndex = 0
        Me.txtTeacher3.TagSave = False
        Me.txtTeacher3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtTeacher3.WordWrap = False
        Me.txtTeacher3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.txtTeacher3.格納場所 = "先生名"
        '
        'txtKumi3
        '
        Me.txtKumi3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKumi3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKumi3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKumi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.txtKumi3.ForeColor = System.Drawing.Color.Black
        Me.txtKumi3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKumi3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKumi3.Location = New System.Drawing.Point(103, 52)
        Me.txtKumi3.MaxLength = 10
        Me.txtKumi3.Name = "txtKumi3"
        Me.txtKumi3.NoChangeBackColor = False
        Me.txtKumi3.ScrollBarControl = True
        Me.txtKumi3.ShowContextMenu = False
        Me.txtKumi3.Size = New System.Drawing.Size(113, 24)
        Me.txtKumi3.TabIndex = 1
        Me.txtKumi3.TagSave = False
        Me.txtKumi3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKumi3.WordWrap = False
        Me.txtKumi3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.txtKumi3.格納場所 = "組名"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbGaki)
        Me.GroupBox2.Controls.Add(Me.cmbTo3)
        Me.GroupBox2.Controls.Add(Me.cmbFrom3)
        Me.GroupBox2.Controls.Add(Me.rdbGetudo)
        Me.GroupBox2.Controls.Add(Me.cmbMonth7)
        Me.GroupBox2.Controls.Add(Me.cmbMonth5)
        Me.GroupBox2.Controls.Add(Me.cmbMonth3)
        Me.GroupBox2.Controls.Add(Me.rdbTuki)
        Me.GroupBox2.Controls.Add(Me.cmbMonth6)
        Me.GroupBox2.Controls.Add(Me.cmbMonth4)
        Me.GroupBox2.Controls.Add(Me.cmbMonth2)
        Me.GroupBox2.Controls.Add(Me.rdbNenkan)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.rdbHansei)
        Me.GroupBox2.Controls.Add(Me.rdbTangen2)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.rdbTangen1)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.rdbWeek)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.cmbMonth1)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(577, 243)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "〇〇の対象期間"
        '
        'cmbGaki
        '
        Me.cmbGaki.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGaki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGaki.FirstBrank = False
        Me.cmbGaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGaki.FormattingEnabled = True
        Me.cmbGaki.ItemHeight = 18
        Me.cmbGaki.Location = New System.Drawing.Point(182, 211)
        Me.cmbGaki.Name = "cmbGaki"
        Me.cmbGaki.SelectedGaki = 0
        Me.cmbGaki.Size = New System.Drawing.Size(72, 24)
        Me.cmbGaki.TabIndex = 17
        Me.cmbGaki.Value = ""
        '
        'cmbTo3
        '
        Me.cmbTo3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTo3.Enabled = False
        Me.cmbTo3.FirstBrank = False
        Me.cmbTo3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTo3.FormattingEnabled = True
        Me.cmbTo3.ItemHeight = 18
        Me.cmbTo3.Location = New System.Drawing.Point(359, 115)
        Me.cmbTo3.Name = "cmbTo3"
        Me.cmbTo3.P_CL = Nothing
        Me.cmbTo3.P_READONLY = False
        Me.cmbTo3.P_YJ = 0
        Me.cmbTo3.SelectedValue = Nothing
        Me.cmbTo3.Size = New System.Drawing.Size(208, 24)
        Me.cmbTo3.TabIndex = 8
        Me.cmbTo3.Value = ""
        '
        'cmbFrom3
        '
        Me.cmbFrom3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFrom3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrom3.Enabled = False
        Me.cmbFrom3.FirstBrank = False
        Me.cmbFrom3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbFrom3.FormattingEnabled = True
        Me.cmbFrom3.ItemHeight = 18
        Me.cmbFrom3.Location = New System.Drawing.Point(124, 115)
        Me.cmbFrom3.Name = "cmbFrom3"
        Me.cmbFrom3.P_CL = Nothing
        Me.cmbFrom3.P_READONLY = False
        Me.cmbFrom3.P_YJ = 0
        Me.cmbFrom3.SelectedValue = Nothing
        Me.cmbFrom3.Size = New System.Drawing.Size(208, 24)
        Me.cmbFrom3.TabIndex = 7
        Me.cmbFrom3.Value = ""
        '
        'rdbGetudo
        '
        Me.rdbGetudo.AutoSize = True
        Me.rdbGetudo.Checked = True
        Me.rdbGetudo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbGetudo.ForeColor = System.Drawing.Color.Black
        Me.rdbGetudo.Location = New System.Drawing.Point(27, 26)
        Me.rdbGetudo.Name = "rdbGetudo"
        Me.rdbGetudo.Size = New System.Drawing.Size(81, 17)
        Me.rdbGetudo.TabIndex = 0
        Me.rdbGetudo.TabStop = True
        Me.rdbGetudo.Text = "単月指定"
        Me.rdbGetudo.UseVisualStyleBackColor = True
        Me.rdbGetudo.使用可否連携１ = Me.cmbMonth1
        '
        'cmbMonth1
        '
        Me.cmbMonth1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth1.FirstBrank = False
        Me.cmbMonth1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth1.FormattingEnabled = True
        Me.cmbMonth1.ItemHeight = 18
        Me.cmbMonth1.Location = New System.Drawing.Point(124, 23)
        Me.cmbMonth1.Name = "cmbMonth1"
        Me.cmbMonth1.SelectedValue = 0
        Me.cmbMonth1.Size = New System.Drawing.Size(87, 24)
        Me.cmbMonth1.TabIndex = 1
        Me.cmbMonth1.Value = ""
        '
        'cmbMonth7
        '
        Me.cmbMonth7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth7.Enabled = False
        Me.cmbMonth7.FirstBrank = False
        Me.cmbMonth7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth7.FormattingEnabled = True
        Me.cmbMonth7.ItemHeight = 18
        Me.cmbMonth7.Location = New System.Drawing.Point(332, 180)
        Me.cmbMonth7.Name = "cmbMonth7"
        Me.cmbMonth7.SelectedValue = 0
        Me.cmbMonth7.Size = New System.Drawing.Size(87, 24)
        Me.cmbMonth7.TabIndex = 4
        Me.cmbMonth7.Value = ""
        '
        'cmbMonth5
        '
        Me.cmbMonth5.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth5.Enabled = False
        Me.cmbMonth5.FirstBrank = False
        Me.cmbMonth5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth5.FormattingEnabled = True
        Me.cmbMonth5.ItemHeight = 18
        Me.cmbMonth5.Location = New System.Drawing.Point(332, 148)
        Me.cmbMonth5.Name = "cmbMonth5"
        Me.cmbMonth5.SelectedValue = 0
        Me.cmbMonth5.Size = New System.Drawing.Size(87, 24)
        Me.cmbMonth5.TabIndex = 4
        Me.cmbMonth5.Value = ""
        '
        'cmbMonth3
        '
        Me.cmbMonth3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth3.Enabled = False
        Me.cmbMonth3.FirstBrank = False
        Me.cmbMonth3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth3.FormattingEnabled = True
        Me.cmbMonth3.ItemHeight = 18
        Me.cmbMonth3.Location = New System.Drawing.Point(244, 56)
        Me.cmbMonth3.Name = "cmbMonth3"
        Me.cmbMonth3.SelectedValue = 0
        Me.cmbMonth3.Size = New System.Drawing.Size(87, 24)
        Me.cmbMonth3.TabIndex = 4
        Me.cmbMonth3.Value = ""
        '
        'rdbTuki
        '
        Me.rdbTuki.AutoSize = True
        Me.rdbTuki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTuki.ForeColor = System.Drawing.Color.Black
        Me.rdbTuki.Location = New System.Drawing.Point(27, 57)
        Me.rdbTuki.Name = "rdbTuki"
        Me.rdbTuki.Size = New System.Drawing.Size(95, 17)
        Me.rdbTuki.TabIndex = 2
        Me.rdbTuki.Text = "月範囲指定"
        Me.rdbTuki.UseVisualStyleBackColor = True
        Me.rdbTuki.使用可否連携１ = Me.cmbMonth2
        Me.rdbTuki.使用可否連携２ = Me.cmbMonth3
        '
        'cmbMonth2
        '
        Me.cmbMonth2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth2.Enabled = False
        Me.cmbMonth2.FirstBrank = False
        Me.cmbMonth2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth2.FormattingEnabled = True
        Me.cmbMonth2.ItemHeight = 18
        Me.cmbMonth2.Location = New System.Drawing.Point(124, 55)
        Me.cmbMonth2.Name = "cmbMonth2"
        Me.cmbMonth2.SelectedValue = 0
        Me.cmbMonth2.Size = New System.Drawing.Size(87, 24)
        Me.cmbMonth2.TabIndex = 3
        Me.cmbMonth2.Value = ""
        '
        'cmbMonth6
        '
        Me.cmbMonth6.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth6.Enabled = False
        Me.cmbMonth6.FirstBrank = False
        Me.cmbMonth6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth6.FormattingEnabled = True
        Me.cmbMonth6.ItemHeight = 18
        Me.cmbMonth6.Location = New System.Drawing.Point(212, 179)
        Me.cmbMonth6.Name = "cmbMonth6"
        Me.cmbMonth6.SelectedValue = 0
        Me.cmbMonth6.Size = New System.Drawing.Size(87, 24)
    End Sub

End Class

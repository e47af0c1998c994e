Partial Public Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        cmbLayout1.Value = ""
        cmbLayout1.格納場所 = "用紙向き"
        '
        'lblMemo1
        '
        lblMemo1.AutoSize = True
        lblMemo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        lblMemo1.ForeColor = System.Drawing.Color.Black
        lblMemo1.Location = New System.Drawing.Point(201, 89)
        lblMemo1.Name = "lblMemo1"
        lblMemo1.Size = New System.Drawing.Size(315, 13)
        lblMemo1.TabIndex = 10
        lblMemo1.Text = "日別メモのサイズは週案と同じサイズになります"
        '
        'lblMemoSize
        '
        lblMemoSize.AutoSize = True
        lblMemoSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        lblMemoSize.ForeColor = System.Drawing.Color.Black
        lblMemoSize.Location = New System.Drawing.Point(3, 88)
        lblMemoSize.Name = "lblMemoSize"
        lblMemoSize.Size = New System.Drawing.Size(119, 13)
        lblMemoSize.TabIndex = 10
        lblMemoSize.Text = "・メモのサイズ："
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label13.ForeColor = System.Drawing.Color.Black
        Label13.Location = New System.Drawing.Point(3, 60)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(105, 13)
        Label13.TabIndex = 10
        Label13.Text = "・用紙の向き："
        '
        'cmbPaper4
        '
        cmbPaper4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmbPaper4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbPaper4.FirstBrank = False
        cmbPaper4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cmbPaper4.ForeColor = System.Drawing.Color.Black
        cmbPaper4.FormattingEnabled = True
        cmbPaper4.ItemHeight = 18
        cmbPaper4.Location = New System.Drawing.Point(127, 26)
        cmbPaper4.Name = "cmbPaper4"
        cmbPaper4.Size = New System.Drawing.Size(73, 24)
        cmbPaper4.TabIndex = 2
        cmbPaper4.Value = ""
        cmbPaper4.格納場所 = "用紙サイズ４"
        '
        'cmbPaper1
        '
        cmbPaper1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmbPaper1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbPaper1.FirstBrank = False
        cmbPaper1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cmbPaper1.ForeColor = System.Drawing.Color.Black
        cmbPaper1.FormattingEnabled = True
        cmbPaper1.ItemHeight = 18
        cmbPaper1.Location = New System.Drawing.Point(127, 26)
        cmbPaper1.Name = "cmbPaper1"
        cmbPaper1.Size = New System.Drawing.Size(73, 24)
        cmbPaper1.TabIndex = 2
        cmbPaper1.Value = ""
        cmbPaper1.格納場所 = "用紙サイズ１"
        '
        'GroupBox8
        '
        GroupBox8.Controls.Add(Me.cmbOption1)
        GroupBox8.Controls.Add(Me.chkOption1)
        GroupBox8.Controls.Add(Me.txtJisuu3)
        GroupBox8.Controls.Add(Me.edtTeacher1)
        GroupBox8.Controls.Add(Me.txtSyuuan3)
        GroupBox8.Controls.Add(Me.Label14)
        GroupBox8.Controls.Add(Me.chkKeninC1)
        GroupBox8.Controls.Add(Me.Label15)
        GroupBox8.Controls.Add(Me.chkKeninE1)
        GroupBox8.Controls.Add(Me.Label16)
        GroupBox8.Controls.Add(Me.chkKeninB1)
        GroupBox8.Controls.Add(Me.Label20)
        GroupBox8.Controls.Add(Me.chkKeninD1)
        GroupBox8.Controls.Add(Me.Label5)
        GroupBox8.Controls.Add(Me.chkKeninA1)
        GroupBox8.Controls.Add(Me.Panel8)
        GroupBox8.Controls.Add(Me.chkChangeColor1)
        GroupBox8.Controls.Add(Me.Panel5)
        GroupBox8.Controls.Add(Me.chkKenin1)
        GroupBox8.Controls.Add(Me.txtTeacher1)
        GroupBox8.Controls.Add(Me.SyuuanCheckBox1)
        GroupBox8.Controls.Add(Me.chkWeekEnd1)
        GroupBox8.Controls.Add(Me.txtSyuuan1)
        GroupBox8.Controls.Add(Me.chkAsa1)
        GroupBox8.Controls.Add(Me.txtJisuu1)
        GroupBox8.Controls.Add(Me.chkMinute1)
        GroupBox8.Controls.Add(Me.txtKumi1)
        GroupBox8.Controls.Add(Me.chkMeate1)
        GroupBox8.Controls.Add(Me.txtMemo1)
        GroupBox8.Controls.Add(Me.chkGyoji1)
        GroupBox8.Controls.Add(Me.txtKeninA1)
        GroupBox8.Controls.Add(Me.chkMemo1)
        GroupBox8.Controls.Add(Me.txtKeninD1)
        GroupBox8.Controls.Add(Me.txtKeninC1)
        GroupBox8.Controls.Add(Me.txtKeninB1)
        GroupBox8.Controls.Add(Me.txtKeninE1)
        GroupBox8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        GroupBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        GroupBox8.Location = New System.Drawing.Point(589, 6)
        GroupBox8.Name = "GroupBox8"
        GroupBox8.Size = New System.Drawing.Size(575, 477)
        GroupBox8.TabIndex = 42
        GroupBox8.TabStop = False
        GroupBox8.Text = "〇〇オプション"
        '
        'cmbOption1
        '
        cmbOption1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmbOption1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbOption1.FirstBrank = False
        cmbOption1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cmbOption1.FormattingEnabled = True
        cmbOption1.IntegralHeight = False
        cmbOption1.Items.AddRange(New Object() {"カテゴリー", "道徳内容項目"})
        cmbOption1.Location = New System.Drawing.Point(125, 198)
        cmbOption1.Name = "cmbOption1"
        cmbOption1.Size = New System.Drawing.Size(122, 23)
        cmbOption1.TabIndex = 14
        cmbOption1.Value = ""
        cmbOption1.格納場所 = "オプション種類"
        '
        'chkOption1
        '
        chkOption1.AutoSize = True
        chkOption1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkOption1.Location = New System.Drawing.Point(102, 202)
        chkOption1.Name = "chkOption1"
        chkOption1.Size = New System.Drawing.Size(15, 14)
        chkOption1.TabIndex = 13
        chkOption1.UseVisualStyleBackColor = True
        chkOption1.使用可否連携 = Me.cmbOption1
        chkOption1.値連携１ = Me.chkOption2
        chkOption1.格納場所 = "オプション出力"
        '
        'chkOption2
        '
        chkOption2.AutoSize = True
        chkOption2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkOption2.Location = New System.Drawing.Point(98, 250)
        chkOption2.Name = "chkOption2"
        chkOption2.Size = New System.Drawing.Size(15, 14)
        chkOption2.TabIndex = 14
        chkOption2.UseVisualStyleBackColor = True
        chkOption2.使用可否連携 = Me.cmbOption2
        chkOption2.値連携１ = Me.chkOption1
        chkOption2.格納場所 = "オプション出力"
        '
        'cmbOption2
        '
        cmbOption2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        cmbOption2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbOption2.FirstBrank = False
        cmbOption2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        cmbOption2.FormattingEnabled = True
        cmbOption2.IntegralHeight = False
        cmbOption2.Items.AddRange(New Object() {"カテゴリー", "道徳内容項目"})
        cmbOption2.Location = New System.Drawing.Point(121, 245)
        cmbOption2.Name = "cmbOption2"
        cmbOption2.Size = New System.Drawing.Size(122, 23)
        cmbOption2.TabIndex = 15
        cmbOption2.Value = ""
        cmbOption2.格納場所 = "オプション種類"
        '
        'txtJisuu3
        '
        txtJisuu3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtJisuu3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtJisuu3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtJisuu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtJisuu3.ForeColor = System.Drawing.Color.Black
        txtJisuu3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtJisuu3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtJisuu3.Location = New System.Drawing.Point(148, 118)
        txtJisuu3.MaxLength = 50
        txtJisuu3.Name = "txtJisuu3"
        txtJisuu3.NoChangeBackColor = False
        txtJisuu3.ScrollBarControl = True
        txtJisuu3.ShowContextMenu = False
        txtJisuu3.Size = New System.Drawing.Size(281, 24)
        txtJisuu3.TabIndex = 5
        txtJisuu3.TagSave = False
        txtJisuu3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtJisuu3.WordWrap = False
        txtJisuu3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtJisuu3.値連携１ = Me.txtJisuu4
        txtJisuu3.格納場所 = "時数実施"
        '
        'txtJisuu4
        '
        txtJisuu4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtJisuu4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtJisuu4.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtJisuu4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtJisuu4.ForeColor = System.Drawing.Color.Black
        txtJisuu4.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtJisuu4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtJisuu4.Location = New System.Drawing.Point(184, 120)
        txtJisuu4.MaxLength = 50
        txtJisuu4.Name = "txtJisuu4"
        txtJisuu4.NoChangeBackColor = False
        txtJisuu4.ScrollBarControl = True
        txtJisuu4.ShowContextMenu = False
        txtJisuu4.Size = New System.Drawing.Size(281, 24)
        txtJisuu4.TabIndex = 5
        txtJisuu4.TagSave = False
        txtJisuu4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtJisuu4.WordWrap = False
        txtJisuu4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtJisuu4.値連携１ = Me.txtJisuu3
        txtJisuu4.格納場所 = "時数実施"
        '
        'edtTeacher1
        '
        edtTeacher1.AutoSize = True
        edtTeacher1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        edtTeacher1.ForeColor = System.Drawing.Color.Black
        edtTeacher1.Location = New System.Drawing.Point(18, 26)
        edtTeacher1.Name = "edtTeacher1"
        edtTeacher1.Size = New System.Drawing.Size(77, 13)
        edtTeacher1.TabIndex = 16
        edtTeacher1.Text = "・先生名："
        '
        'txtSyuuan3
        '
        txtSyuuan3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtSyuuan3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSyuuan3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtSyuuan3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtSyuuan3.ForeColor = System.Drawing.Color.Black
        txtSyuuan3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtSyuuan3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtSyuuan3.Location = New System.Drawing.Point(145, 86)
        txtSyuuan3.MaxLength = 50
        txtSyuuan3.Name = "txtSyuuan3"
        txtSyuuan3.NoChangeBackColor = False
        txtSyuuan3.ScrollBarControl = True
        txtSyuuan3.ShowContextMenu = False
        txtSyuuan3.Size = New System.Drawing.Size(281, 24)
        txtSyuuan3.TabIndex = 3
        txtSyuuan3.TagSave = False
        txtSyuuan3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtSyuuan3.WordWrap = False
        txtSyuuan3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtSyuuan3.値連携１ = Me.txtSyuuan4
        txtSyuuan3.格納場所 = "週案実施"
        '
        'txtSyuuan4
        '
        txtSyuuan4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtSyuuan4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSyuuan4.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtSyuuan4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtSyuuan4.ForeColor = System.Drawing.Color.Black
        txtSyuuan4.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtSyuuan4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtSyuuan4.Location = New System.Drawing.Point(181, 88)
        txtSyuuan4.MaxLength = 50
        txtSyuuan4.Name = "txtSyuuan4"
        txtSyuuan4.NoChangeBackColor = False
        txtSyuuan4.ScrollBarControl = True
        txtSyuuan4.ShowContextMenu = False
        txtSyuuan4.Size = New System.Drawing.Size(281, 24)
        txtSyuuan4.TabIndex = 3
        txtSyuuan4.TagSave = False
        txtSyuuan4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtSyuuan4.WordWrap = False
        txtSyuuan4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtSyuuan4.値連携１ = Me.txtSyuuan3
        txtSyuuan4.格納場所 = "週案実施"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label14.ForeColor = System.Drawing.Color.Black
        Label14.Location = New System.Drawing.Point(18, 57)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(63, 13)
        Label14.TabIndex = 11
        Label14.Text = "・組名："
        '
        'chkKeninC1
        '
        chkKeninC1.AutoSize = True
        chkKeninC1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKeninC1.ForeColor = System.Drawing.Color.Black
        chkKeninC1.Location = New System.Drawing.Point(395, 252)
        chkKeninC1.Name = "chkKeninC1"
        chkKeninC1.Size = New System.Drawing.Size(15, 14)
        chkKeninC1.TabIndex = 21
        chkKeninC1.UseVisualStyleBackColor = True
        chkKeninC1.格納場所 = "検印欄３"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label15.ForeColor = System.Drawing.Color.Black
        Label15.Location = New System.Drawing.Point(18, 87)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(63, 13)
        Label15.TabIndex = 12
        Label15.Text = "・週案："
        '
        'chkKeninE1
        '
        chkKeninE1.AutoSize = True
        chkKeninE1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKeninE1.ForeColor = System.Drawing.Color.Black
        chkKeninE1.Location = New System.Drawing.Point(220, 283)
        chkKeninE1.Name = "chkKeninE1"
        chkKeninE1.Size = New System.Drawing.Size(15, 14)
        chkKeninE1.TabIndex = 25
        chkKeninE1.UseVisualStyleBackColor = True
        chkKeninE1.格納場所 = "検印欄５"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label16.ForeColor = System.Drawing.Color.Black
        Label16.Location = New System.Drawing.Point(18, 117)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(63, 13)
        Label16.TabIndex = 13
        Label16.Text = "・時数："
        '
        'chkKeninB1
        '
        chkKeninB1.AutoSize = True
        chkKeninB1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKeninB1.ForeColor = System.Drawing.Color.Black
        chkKeninB1.Location = New System.Drawing.Point(220, 252)
        chkKeninB1.Name = "chkKeninB1"
        chkKeninB1.Size = New System.Drawing.Size(15, 14)
        chkKeninB1.TabIndex = 19
        chkKeninB1.UseVisualStyleBackColor = True
        chkKeninB1.格納場所 = "検印欄２"
        '
        'Label20
        '
        Label20.AutoSize = True
        Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label20.ForeColor = System.Drawing.Color.Black
        Label20.Location = New System.Drawing.Point(18, 376)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(105, 13)
        Label20.TabIndex = 14
        Label20.Text = "・残時数表示："
        '
        'chkKeninD1
        '
        chkKeninD1.AutoSize = True
        chkKeninD1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKeninD1.ForeColor = System.Drawing.Color.Black
        chkKeninD1.Location = New System.Drawing.Point(46, 283)
        chkKeninD1.Name = "chkKeninD1"
        chkKeninD1.Size = New System.Drawing.Size(15, 14)
        chkKeninD1.TabIndex = 23
        chkKeninD1.UseVisualStyleBackColor = True
        chkKeninD1.格納場所 = "検印欄４"
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Label5.ForeColor = System.Drawing.Color.Black
        Label5.Location = New System.Drawing.Point(19, 313)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(105, 13)
        Label5.TabIndex = 15
        Label5.Text = "・時数の表記："
        '
        'chkKeninA1
        '
        chkKeninA1.AutoSize = True
        chkKeninA1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKeninA1.ForeColor = System.Drawing.Color.Black
        chkKeninA1.Location = New System.Drawing.Point(46, 252)
        chkKeninA1.Name = "chkKeninA1"
        chkKeninA1.Size = New System.Drawing.Size(15, 14)
        chkKeninA1.TabIndex = 17
        chkKeninA1.UseVisualStyleBackColor = True
        chkKeninA1.格納場所 = "検印欄１"
        '
        'Panel8
        '
        Panel8.Controls.Add(Me.rdbTassei)
        Panel8.Controls.Add(Me.rdbZanjisu)
        Panel8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Panel8.ForeColor = System.Drawing.Color.Black
        Panel8.Location = New System.Drawing.Point(51, 394)
        Panel8.Name = "Panel8"
        Panel8.Size = New System.Drawing.Size(427, 35)
        Panel8.TabIndex = 28
        '
        'rdbTassei
        '
        rdbTassei.AutoSize = True
        rdbTassei.Location = New System.Drawing.Point(142, 5)
        rdbTassei.Name = "rdbTassei"
        rdbTassei.Size = New System.Drawing.Size(67, 17)
        rdbTassei.TabIndex = 1
        rdbTassei.TabStop = True
        rdbTassei.Text = "達成率"
        rdbTassei.UseVisualStyleBackColor = True
        rdbTassei.オンの値 = 1
        rdbTassei.格納場所 = "残時数_達成率"
        '
        'rdbZanjisu
        '
        rdbZanjisu.AutoSize = True
        rdbZanjisu.Location = New System.Drawing.Point(5, 5)
        rdbZanjisu.Name = "rdbZanjisu"
        rdbZanjisu.Size = New System.Drawing.Size(67, 17)
        rdbZanjisu.TabIndex = 0
        rdbZanjisu.TabStop = True
        rdbZanjisu.Text = "残時数"
        rdbZanjisu.UseVisualStyleBackColor = True
        rdbZanjisu.格納場所 = "残時数_達成率"
        '
        'chkChangeColor1
        '
        chkChangeColor1.AutoSize = True
        chkChangeColor1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkChangeColor1.ForeColor = System.Drawing.Color.Black
        chkChangeColor1.Location = New System.Drawing.Point(28, 442)
        chkChangeColor1.Name = "chkChangeColor1"
        chkChangeColor1.Size = New System.Drawing.Size(320, 17)
        chkChangeColor1.TabIndex = 29
        chkChangeColor1.Text = "実施時に予定から変更された時間を色分けする"
        chkChangeColor1.UseVisualStyleBackColor = True
        chkChangeColor1.格納場所 = "色分け"
        '
        'Panel5
        '
        Panel5.Controls.Add(Me.rdbHun1)
        Panel5.Controls.Add(Me.rdbBunsu1)
        Panel5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Panel5.ForeColor = System.Drawing.Color.Black
        Panel5.Location = New System.Drawing.Point(50, 334)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(427, 32)
        Panel5.TabIndex = 27
        '
        'rdbHun1
        '
        rdbHun1.AutoSize = True
        rdbHun1.Location = New System.Drawing.Point(143, 5)
        rdbHun1.Name = "rdbHun1"
        rdbHun1.Size = New System.Drawing.Size(123, 17)
        rdbHun1.TabIndex = 1
        rdbHun1.TabStop = True
        rdbHun1.Text = "分単位（〇分）"
        rdbHun1.UseVisualStyleBackColor = True
        rdbHun1.オンの値 = 1
        rdbHun1.値連携１ = Me.rdbHun2
        rdbHun1.値連携２ = Me.rdbHun3
        rdbHun1.格納場所 = "時数単位"
        '
        'rdbHun2
        '
        rdbHun2.AutoSize = True
        rdbHun2.Location = New System.Drawing.Point(143, 5)
        rdbHun2.Name = "rdbHun2"
        rdbHun2.Size = New System.Drawing.Size(123, 17)
        rdbHun2.TabIndex = 0
        rdbHun2.TabStop = True
        rdbHun2.Text = "分単位（〇分）"
        rdbHun2.UseVisualStyleBackColor = True
        rdbHun2.オンの値 = 1
        rdbHun2.値連携１ = Me.rdbHun1
        rdbHun2.値連携２ = Me.rdbHun3
        rdbHun2.格納場所 = "時数単位"
        '
        'rdbHun3
        '
        rdbHun3.AutoSize = True
        rdbHun3.Location = New System.Drawing.Point(143, 5)
        rdbHun3.Name = "rdbHun3"
        rdbHun3.Size = New System.Drawing.Size(123, 17)
        rdbHun3.TabIndex = 0
        rdbHun3.TabStop = True
        rdbHun3.Text = "分単位（〇分）"
        rdbHun3.UseVisualStyleBackColor = True
        rdbHun3.オンの値 = 1
        rdbHun3.値連携１ = Me.rdbHun1
        rdbHun3.値連携２ = Me.rdbHun2
        rdbHun3.格納場所 = "時数単位"
        '
        'rdbBunsu1
        '
        rdbBunsu1.AutoSize = True
        rdbBunsu1.Location = New System.Drawing.Point(5, 5)
        rdbBunsu1.Name = "rdbBunsu1"
        rdbBunsu1.Size = New System.Drawing.Size(116, 17)
        rdbBunsu1.TabIndex = 0
        rdbBunsu1.TabStop = True
        rdbBunsu1.Text = "分数（〇/▲）"
        rdbBunsu1.UseVisualStyleBackColor = True
        rdbBunsu1.値連携１ = Me.rdbBunsu2
        rdbBunsu1.値連携２ = Me.rdbBunsu3
        rdbBunsu1.格納場所 = "時数単位"
        '
        'rdbBunsu2
        '
        rdbBunsu2.AutoSize = True
        rdbBunsu2.Location = New System.Drawing.Point(5, 5)
        rdbBunsu2.Name = "rdbBunsu2"
        rdbBunsu2.Size = New System.Drawing.Size(116, 17)
        rdbBunsu2.TabIndex = 0
        rdbBunsu2.TabStop = True
        rdbBunsu2.Text = "分数（〇/▲）"
        rdbBunsu2.UseVisualStyleBackColor = True
        rdbBunsu2.値連携１ = Me.rdbBunsu1
        rdbBunsu2.値連携２ = Me.rdbBunsu3
        rdbBunsu2.格納場所 = "時数単位"
        '
        'rdbBunsu3
        '
        rdbBunsu3.AutoSize = True
        rdbBunsu3.Location = New System.Drawing.Point(5, 5)
        rdbBunsu3.Name = "rdbBunsu3"
        rdbBunsu3.Size = New System.Drawing.Size(116, 17)
        rdbBunsu3.TabIndex = 0
        rdbBunsu3.TabStop = True
        rdbBunsu3.Text = "分数（〇/▲）"
        rdbBunsu3.UseVisualStyleBackColor = True
        rdbBunsu3.値連携１ = Me.rdbBunsu1
        rdbBunsu3.値連携２ = Me.rdbBunsu2
        rdbBunsu3.格納場所 = "時数単位"
        '
        'chkKenin1
        '
        chkKenin1.AutoSize = True
        chkKenin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKenin1.ForeColor = System.Drawing.Color.Black
        chkKenin1.Location = New System.Drawing.Point(28, 227)
        chkKenin1.Name = "chkKenin1"
        chkKenin1.Size = New System.Drawing.Size(68, 17)
        chkKenin1.TabIndex = 16
        chkKenin1.Text = "検印欄"
        chkKenin1.UseVisualStyleBackColor = True
        chkKenin1.値連携１ = Me.chkKenin2
        chkKenin1.値連携２ = Me.chkKenin3
        chkKenin1.格納場所 = "検印欄"
        '
        'chkKenin2
        '
        chkKenin2.AutoSize = True
        chkKenin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKenin2.ForeColor = System.Drawing.Color.Black
        chkKenin2.Location = New System.Drawing.Point(28, 275)
        chkKenin2.Name = "chkKenin2"
        chkKenin2.Size = New System.Drawing.Size(68, 17)
        chkKenin2.TabIndex = 17
        chkKenin2.Text = "検印欄"
        chkKenin2.UseVisualStyleBackColor = True
        chkKenin2.格納場所 = "検印欄"
        '
        'chkKenin3
        '
        chkKenin3.AutoSize = True
        chkKenin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkKenin3.ForeColor = System.Drawing.Color.Black
        chkKenin3.Location = New System.Drawing.Point(13, 3)
        chkKenin3.Name = "chkKenin3"
        chkKenin3.Size = New System.Drawing.Size(68, 17)
        chkKenin3.TabIndex = 4
        chkKenin3.Text = "検印欄"
        chkKenin3.UseVisualStyleBackColor = True
        chkKenin3.格納場所 = "検印欄"
        '
        'txtTeacher1
        '
        txtTeacher1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtTeacher1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTeacher1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtTeacher1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtTeacher1.ForeColor = System.Drawing.Color.Black
        txtTeacher1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtTeacher1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtTeacher1.Location = New System.Drawing.Point(97, 21)
        txtTeacher1.MaxLength = 15
        txtTeacher1.Name = "txtTeacher1"
        txtTeacher1.NoChangeBackColor = False
        txtTeacher1.ScrollBarControl = True
        txtTeacher1.ShowContextMenu = False
        txtTeacher1.Size = New System.Drawing.Size(281, 24)
        txtTeacher1.TabIndex = 0
        txtTeacher1.TagSave = False
        txtTeacher1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtTeacher1.WordWrap = False
        txtTeacher1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtTeacher1.値連携１ = Me.txtTeacher2
        txtTeacher1.格納場所 = "先生名"
        '
        'txtTeacher2
        '
        txtTeacher2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtTeacher2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtTeacher2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtTeacher2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtTeacher2.ForeColor = System.Drawing.Color.Black
        txtTeacher2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtTeacher2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtTeacher2.Location = New System.Drawing.Point(97, 21)
        txtTeacher2.MaxLength = 15
        txtTeacher2.Name = "txtTeacher2"
        txtTeacher2.NoChangeBackColor = False
        txtTeacher2.ScrollBarControl = True
        txtTeacher2.ShowContextMenu = False
        txtTeacher2.Size = New System.Drawing.Size(281, 24)
        txtTeacher2.TabIndex = 0
        txtTeacher2.TagSave = False
        txtTeacher2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtTeacher2.WordWrap = False
        txtTeacher2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtTeacher2.値連携１ = Me.txtTeacher1
        txtTeacher2.格納場所 = "先生名"
        '
        'SyuuanCheckBox1
        '
        SyuuanCheckBox1.AutoSize = True
        SyuuanCheckBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        SyuuanCheckBox1.ForeColor = System.Drawing.Color.Black
        SyuuanCheckBox1.Location = New System.Drawing.Point(332, 174)
        SyuuanCheckBox1.Name = "SyuuanCheckBox1"
        SyuuanCheckBox1.Size = New System.Drawing.Size(54, 17)
        SyuuanCheckBox1.TabIndex = 11
        SyuuanCheckBox1.Text = "日曜"
        SyuuanCheckBox1.UseVisualStyleBackColor = True
        SyuuanCheckBox1.格納場所 = "日曜"
        '
        'chkWeekEnd1
        '
        chkWeekEnd1.AutoSize = True
        chkWeekEnd1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkWeekEnd1.ForeColor = System.Drawing.Color.Black
        chkWeekEnd1.Location = New System.Drawing.Point(257, 174)
        chkWeekEnd1.Name = "chkWeekEnd1"
        chkWeekEnd1.Size = New System.Drawing.Size(54, 17)
        chkWeekEnd1.TabIndex = 10
        chkWeekEnd1.Text = "土曜"
        chkWeekEnd1.UseVisualStyleBackColor = True
        chkWeekEnd1.格納場所 = "土曜"
        '
        'txtSyuuan1
        '
        txtSyuuan1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtSyuuan1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSyuuan1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtSyuuan1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtSyuuan1.ForeColor = System.Drawing.Color.Black
        txtSyuuan1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtSyuuan1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtSyuuan1.Location = New System.Drawing.Point(97, 81)
        txtSyuuan1.MaxLength = 50
        txtSyuuan1.Name = "txtSyuuan1"
        txtSyuuan1.NoChangeBackColor = False
        txtSyuuan1.ScrollBarControl = True
        txtSyuuan1.ShowContextMenu = False
        txtSyuuan1.Size = New System.Drawing.Size(281, 24)
        txtSyuuan1.TabIndex = 2
        txtSyuuan1.TagSave = False
        txtSyuuan1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtSyuuan1.WordWrap = False
        txtSyuuan1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtSyuuan1.値連携１ = Me.txtSyuuan2
        txtSyuuan1.格納場所 = "週案予定"
        '
        'txtSyuuan2
        '
        txtSyuuan2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtSyuuan2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtSyuuan2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtSyuuan2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtSyuuan2.ForeColor = System.Drawing.Color.Black
        txtSyuuan2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtSyuuan2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtSyuuan2.Location = New System.Drawing.Point(97, 81)
        txtSyuuan2.MaxLength = 50
        txtSyuuan2.Name = "txtSyuuan2"
        txtSyuuan2.NoChangeBackColor = False
        txtSyuuan2.ScrollBarControl = True
        txtSyuuan2.ShowContextMenu = False
        txtSyuuan2.Size = New System.Drawing.Size(281, 24)
        txtSyuuan2.TabIndex = 2
        txtSyuuan2.TagSave = False
        txtSyuuan2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtSyuuan2.WordWrap = False
        txtSyuuan2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtSyuuan2.値連携１ = Me.txtSyuuan1
        txtSyuuan2.格納場所 = "週案予定"
        '
        'chkAsa1
        '
        chkAsa1.AutoSize = True
        chkAsa1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkAsa1.ForeColor = System.Drawing.Color.Black
        chkAsa1.Location = New System.Drawing.Point(28, 174)
        chkAsa1.Name = "chkAsa1"
        chkAsa1.Size = New System.Drawing.Size(124, 17)
        chkAsa1.TabIndex = 8
        chkAsa1.Text = "朝学習／帯時間"
        chkAsa1.UseVisualStyleBackColor = True
        chkAsa1.格納場所 = "ミニコマ"
        '
        'txtJisuu1
        '
        txtJisuu1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtJisuu1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtJisuu1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtJisuu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtJisuu1.ForeColor = System.Drawing.Color.Black
        txtJisuu1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtJisuu1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtJisuu1.Location = New System.Drawing.Point(97, 111)
        txtJisuu1.MaxLength = 50
        txtJisuu1.Name = "txtJisuu1"
        txtJisuu1.NoChangeBackColor = False
        txtJisuu1.ScrollBarControl = True
        txtJisuu1.ShowContextMenu = False
        txtJisuu1.Size = New System.Drawing.Size(281, 24)
        txtJisuu1.TabIndex = 4
        txtJisuu1.TagSave = False
        txtJisuu1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtJisuu1.WordWrap = False
        txtJisuu1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtJisuu1.値連携１ = Me.txtJisuu2
        txtJisuu1.格納場所 = "時数予定"
        '
        'txtJisuu2
        '
        txtJisuu2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtJisuu2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtJisuu2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtJisuu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtJisuu2.ForeColor = System.Drawing.Color.Black
        txtJisuu2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtJisuu2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        txtJisuu2.Location = New System.Drawing.Point(97, 111)
        txtJisuu2.MaxLength = 50
        txtJisuu2.Name = "txtJisuu2"
        txtJisuu2.NoChangeBackColor = False
        txtJisuu2.ScrollBarControl = True
        txtJisuu2.ShowContextMenu = False
        txtJisuu2.Size = New System.Drawing.Size(281, 24)
        txtJisuu2.TabIndex = 4
        txtJisuu2.TagSave = False
        txtJisuu2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtJisuu2.WordWrap = False
        txtJisuu2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtJisuu2.値連携１ = Me.txtJisuu1
        txtJisuu2.格納場所 = "時数予定"
        '
        'chkMinute1
        '
        chkMinute1.AutoSize = True
        chkMinute1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkMinute1.ForeColor = System.Drawing.Color.Black
        chkMinute1.Location = New System.Drawing.Point(257, 200)
        chkMinute1.Name = "chkMinute1"
        chkMinute1.Size = New System.Drawing.Size(124, 17)
        chkMinute1.TabIndex = 15
        chkMinute1.Text = "授業時間（分）"
        chkMinute1.UseVisualStyleBackColor = True
        chkMinute1.格納場所 = "配当分数"
        '
        'txtKumi1
        '
        txtKumi1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        txtKumi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtKumi1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.Overflow
        txtKumi1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        txtKumi1.ForeColor = System.Drawing.Color.Black
        txtKumi1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        txtKumi1.ImeMode = System.Windows.Forms.ImeMode.[On]
        txtKumi1.Location = New System.Drawing.Point(97, 51)
        txtKumi1.MaxLength = 10
        txtKumi1.Name = "txtKumi1"
        txtKumi1.NoChangeBackColor = False
        txtKumi1.ScrollBarControl = True
        txtKumi1.ShowContextMenu = False
        txtKumi1.Size = New System.Drawing.Size(113, 24)
        txtKumi1.TabIndex = 1
        txtKumi1.TagSave = False
        txtKumi1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        txtKumi1.WordWrap = False
        txtKumi1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        txtKumi1.格納場所 = "組名"
        '
        'chkMeate1
        '
        chkMeate1.AutoSize = True
        chkMeate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkMeate1.ForeColor = System.Drawing.Color.Black
    End Sub

End Class

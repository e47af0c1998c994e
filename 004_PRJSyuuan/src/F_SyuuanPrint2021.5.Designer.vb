Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '修正するには、Windows フォーム デザイナーを使用してください。  
    '

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        '
        'Panel12
        '
        Me.Panel12.Size = New System.Drawing.Size(287, 26)
        Me.Panel12.TabIndex = 8
        '
        'rdbPage2
        '
        Me.rdbPage2.AutoSize = True
        Me.rdbPage2.Location = New System.Drawing.Point(114, 5)
        Me.rdbPage2.Name = "rdbPage2"
        Me.rdbPage2.Size = New System.Drawing.Size(95, 17)
        Me.rdbPage2.TabIndex = 0
        Me.rdbPage2.TabStop = True
        Me.rdbPage2.Text = "時数ページ"
        Me.rdbPage2.UseVisualStyleBackColor = True
        Me.rdbPage2.オンの値 = 1
        Me.rdbPage2.格納場所 = "メモ掲載ページ"
        '
        'rdbPage1
        '
        Me.rdbPage1.AutoSize = True
        Me.rdbPage1.Location = New System.Drawing.Point(5, 5)
        Me.rdbPage1.Name = "rdbPage1"
        Me.rdbPage1.Size = New System.Drawing.Size(95, 17)
        Me.rdbPage1.TabIndex = 0
        Me.rdbPage1.TabStop = True
        Me.rdbPage1.Text = "週案ページ"
        Me.rdbPage1.UseVisualStyleBackColor = True
        Me.rdbPage1.格納場所 = "メモ掲載ページ"
        '
        'ComEdit4
        '
        Me.ComEdit4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit4.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit4.ForeColor = System.Drawing.Color.Black
        Me.ComEdit4.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit4.LengthAsByte = True
        Me.ComEdit4.Location = New System.Drawing.Point(242, 294)
        Me.ComEdit4.MaxLength = 10
        Me.ComEdit4.Name = "ComEdit4"
        Me.ComEdit4.NoChangeBackColor = False
        Me.ComEdit4.ScrollBarControl = True
        Me.ComEdit4.ShowContextMenu = False
        Me.ComEdit4.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit4.TabIndex = 21
        Me.ComEdit4.TagSave = False
        Me.ComEdit4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit4.WordWrap = False
        Me.ComEdit4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit4.格納場所 = "検印欄２内容"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.ComCheckBox21)
        Me.Panel11.Controls.Add(Me.ComCheckBox20)
        Me.Panel11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel11.ForeColor = System.Drawing.Color.Black
        Me.Panel11.Location = New System.Drawing.Point(148, 353)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(287, 28)
        Me.Panel11.TabIndex = 28
        '
        'ComCheckBox21
        '
        Me.ComCheckBox21.AutoSize = True
        Me.ComCheckBox21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox21.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox21.Location = New System.Drawing.Point(109, 5)
        Me.ComCheckBox21.Name = "ComCheckBox21"
        Me.ComCheckBox21.Size = New System.Drawing.Size(96, 17)
        Me.ComCheckBox21.TabIndex = 1
        Me.ComCheckBox21.Text = "時数ページ"
        Me.ComCheckBox21.UseVisualStyleBackColor = True
        Me.ComCheckBox21.格納場所 = "検印時数表示"
        '
        'ComCheckBox20
        '
        Me.ComCheckBox20.AutoSize = True
        Me.ComCheckBox20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComCheckBox20.ForeColor = System.Drawing.Color.Black
        Me.ComCheckBox20.Location = New System.Drawing.Point(5, 5)
        Me.ComCheckBox20.Name = "ComCheckBox20"
        Me.ComCheckBox20.Size = New System.Drawing.Size(96, 17)
        Me.ComCheckBox20.TabIndex = 0
        Me.ComCheckBox20.Text = "週案ページ"
        Me.ComCheckBox20.UseVisualStyleBackColor = True
        Me.ComCheckBox20.格納場所 = "検印週案表示"
        '
        'ComEdit3
        '
        Me.ComEdit3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComEdit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ComEdit3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.ComEdit3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.ComEdit3.ForeColor = System.Drawing.Color.Black
        Me.ComEdit3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.ComEdit3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.ComEdit3.LengthAsByte = True
        Me.ComEdit3.Location = New System.Drawing.Point(242, 325)
        Me.ComEdit3.MaxLength = 10
        Me.ComEdit3.Name = "ComEdit3"
        Me.ComEdit3.NoChangeBackColor = False
        Me.ComEdit3.ScrollBarControl = True
        Me.ComEdit3.ShowContextMenu = False
        Me.ComEdit3.Size = New System.Drawing.Size(136, 24)
        Me.ComEdit3.TabIndex = 27
        Me.ComEdit3.TagSave = False
        Me.ComEdit3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.ComEdit3.WordWrap = False
        Me.ComEdit3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.ComEdit3.格納場所 = "検印欄５内容"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(41, 176)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 13)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "メモの表示："
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Panel7)
        Me.GroupBox9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox9.Location = New System.Drawing.Point(6, 79)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(577, 100)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "〇〇の対象期間"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cmbTo2)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.cmbFrom2)
        Me.Panel7.Controls.Add(Me.rdbWeek2)
        Me.Panel7.Controls.Add(Me.rdbNow2)
        Me.Panel7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel7.ForeColor = System.Drawing.Color.Black
        Me.Panel7.Location = New System.Drawing.Point(12, 23)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(562, 64)
        Me.Panel7.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(323, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 14)
        Me.Label1.TabIndex = 205
        Me.Label1.Text = "～"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel9)
        Me.GroupBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(577, 65)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "〇〇の対象"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.rdbJissi2)
        Me.Panel9.Controls.Add(Me.rdbYotei2)
        Me.Panel9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel9.ForeColor = System.Drawing.Color.Black
        Me.Panel9.Location = New System.Drawing.Point(12, 21)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(244, 28)
        Me.Panel9.TabIndex = 0
        '
        'tpgJisuu
        '
        Me.tpgJisuu.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tpgJisuu.Controls.Add(Me.btnGetPrintSetting3)
        Me.tpgJisuu.Controls.Add(Me.grpKamoku)
        Me.tpgJisuu.Controls.Add(Me.grpPaper3)
        Me.tpgJisuu.Controls.Add(Me.grpJisuu)
        Me.tpgJisuu.Controls.Add(Me.GroupBox2)
        Me.tpgJisuu.ForeColor = System.Drawing.Color.White
        Me.tpgJisuu.Location = New System.Drawing.Point(4, 40)
        Me.tpgJisuu.Name = "tpgJisuu"
        Me.tpgJisuu.Size = New System.Drawing.Size(1174, 535)
        Me.tpgJisuu.TabIndex = 2
        Me.tpgJisuu.Text = "時数表を〇〇"
        '
        'btnGetPrintSetting3
        '
        Me.btnGetPrintSetting3.BackColor = System.Drawing.SystemColors.Control
        Me.btnGetPrintSetting3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnGetPrintSetting3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnGetPrintSetting3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGetPrintSetting3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnGetPrintSetting3.ForeColor = System.Drawing.Color.Black
        Me.btnGetPrintSetting3.Location = New System.Drawing.Point(6, 500)
        Me.btnGetPrintSetting3.Name = "btnGetPrintSetting3"
        Me.btnGetPrintSetting3.Size = New System.Drawing.Size(340, 30)
        Me.btnGetPrintSetting3.TabIndex = 45
        Me.btnGetPrintSetting3.Text = "他の先生の印刷・Excel出力の設定を読み込む"
        Me.btnGetPrintSetting3.UseVisualStyleBackColor = False
        '
        'grpKamoku
        '
        Me.grpKamoku.Controls.Add(Me.btnAllUnset)
        Me.grpKamoku.Controls.Add(Me.btnAllSet)
        Me.grpKamoku.Controls.Add(Me.chkKamoku1)
        Me.grpKamoku.Controls.Add(Me.chkKamoku41)
        Me.grpKamoku.Controls.Add(Me.chkKamoku40)
        Me.grpKamoku.Controls.Add(Me.chkKamoku39)
        Me.grpKamoku.Controls.Add(Me.chkKamoku38)
        Me.grpKamoku.Controls.Add(Me.chkKamoku37)
        Me.grpKamoku.Controls.Add(Me.chkKamoku36)
        Me.grpKamoku.Controls.Add(Me.chkKamoku35)
        Me.grpKamoku.Controls.Add(Me.chkKamoku34)
        Me.grpKamoku.Controls.Add(Me.chkKamoku33)
        Me.grpKamoku.Controls.Add(Me.chkKamoku32)
        Me.grpKamoku.Controls.Add(Me.chkKamoku31)
        Me.grpKamoku.Controls.Add(Me.chkKamoku30)
        Me.grpKamoku.Controls.Add(Me.chkKamoku29)
        Me.grpKamoku.Controls.Add(Me.chkKamoku28)
        Me.grpKamoku.Controls.Add(Me.chkKamoku27)
        Me.grpKamoku.Controls.Add(Me.chkKamoku26)
        Me.grpKamoku.Controls.Add(Me.chkKamoku25)
        Me.grpKamoku.Controls.Add(Me.chkKamoku24)
        Me.grpKamoku.Controls.Add(Me.chkKamoku23)
        Me.grpKamoku.Controls.Add(Me.chkKamoku22)
        Me.grpKamoku.Controls.Add(Me.chkKamoku21)
        Me.grpKamoku.Controls.Add(Me.chkKamoku20)
        Me.grpKamoku.Controls.Add(Me.chkKamoku19)
        Me.grpKamoku.Controls.Add(Me.chkKamoku18)
        Me.grpKamoku.Controls.Add(Me.chkKamoku17)
        Me.grpKamoku.Controls.Add(Me.chkKamoku16)
        Me.grpKamoku.Controls.Add(Me.chkKamoku15)
        Me.grpKamoku.Controls.Add(Me.chkKamoku14)
        Me.grpKamoku.Controls.Add(Me.chkKamoku13)
        Me.grpKamoku.Controls.Add(Me.chkKamoku12)
        Me.grpKamoku.Controls.Add(Me.chkKamoku11)
        Me.grpKamoku.Controls.Add(Me.chkKamoku10)
        Me.grpKamoku.Controls.Add(Me.chkKamoku9)
        Me.grpKamoku.Controls.Add(Me.chkKamoku8)
        Me.grpKamoku.Controls.Add(Me.chkKamoku7)
        Me.grpKamoku.Controls.Add(Me.chkKamoku6)
        Me.grpKamoku.Controls.Add(Me.chkKamoku2)
        Me.grpKamoku.Controls.Add(Me.chkKamoku5)
        Me.grpKamoku.Controls.Add(Me.chkKamoku3)
        Me.grpKamoku.Controls.Add(Me.chkKamoku4)
        Me.grpKamoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpKamoku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpKamoku.Location = New System.Drawing.Point(-6, 345)
        Me.grpKamoku.Name = "grpKamoku"
        Me.grpKamoku.Size = New System.Drawing.Size(582, 161)
        Me.grpKamoku.TabIndex = 3
        Me.grpKamoku.TabStop = False
        Me.grpKamoku.Text = "〇〇する科目"
        '
        'btnAllUnset
        '
        Me.btnAllUnset.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllUnset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAllUnset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAllUnset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllUnset.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnAllUnset.ForeColor = System.Drawing.Color.Black
        Me.btnAllUnset.Location = New System.Drawing.Point(382, 33)
        Me.btnAllUnset.Name = "btnAllUnset"
        Me.btnAllUnset.Size = New System.Drawing.Size(77, 30)
        Me.btnAllUnset.TabIndex = 42
        Me.btnAllUnset.Text = "全て解除"
        Me.btnAllUnset.UseVisualStyleBackColor = False
        '
        'btnAllSet
        '
        Me.btnAllSet.BackColor = System.Drawing.SystemColors.Control
        Me.btnAllSet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnAllSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnAllSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllSet.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Me.btnAllSet.ForeColor = System.Drawing.Color.Black
        Me.btnAllSet.Location = New System.Drawing.Point(288, 34)
        Me.btnAllSet.Name = "btnAllSet"
        Me.btnAllSet.Size = New System.Drawing.Size(77, 30)
        Me.btnAllSet.TabIndex = 41
        Me.btnAllSet.Text = "全て選択"
        Me.btnAllSet.UseVisualStyleBackColor = False
        '
        'chkKamoku1
        '
        Me.chkKamoku1.AutoSize = True
        Me.chkKamoku1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku1.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku1.Location = New System.Drawing.Point(23, 16)
        Me.chkKamoku1.Name = "chkKamoku1"
        Me.chkKamoku1.Size = New System.Drawing.Size(67, 24)
        Me.chkKamoku1.TabIndex = 0
        Me.chkKamoku1.Text = "印刷日"
        Me.chkKamoku1.UseVisualStyleBackColor = True
        '
        'chkKamoku41
        '
        Me.chkKamoku41.AutoSize = True
        Me.chkKamoku41.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku41.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku41.Location = New System.Drawing.Point(146, 502)
        Me.chkKamoku41.Name = "chkKamoku41"
        Me.chkKamoku41.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku41.TabIndex = 28
        Me.chkKamoku41.Text = "道徳内容項目"
        Me.chkKamoku41.UseVisualStyleBackColor = True
        '
        'chkKamoku40
        '
        Me.chkKamoku40.AutoSize = True
        Me.chkKamoku40.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku40.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku40.Location = New System.Drawing.Point(146, 472)
        Me.chkKamoku40.Name = "chkKamoku40"
        Me.chkKamoku40.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku40.TabIndex = 28
        Me.chkKamoku40.Text = "道徳内容項目"
        Me.chkKamoku40.UseVisualStyleBackColor = True
        '
        'chkKamoku39
        '
        Me.chkKamoku39.AutoSize = True
        Me.chkKamoku39.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku39.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku39.Location = New System.Drawing.Point(146, 448)
        Me.chkKamoku39.Name = "chkKamoku39"
        Me.chkKamoku39.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku39.TabIndex = 28
        Me.chkKamoku39.Text = "道徳内容項目"
        Me.chkKamoku39.UseVisualStyleBackColor = True
        '
        'chkKamoku38
        '
        Me.chkKamoku38.AutoSize = True
        Me.chkKamoku38.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku38.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku38.Location = New System.Drawing.Point(146, 424)
        Me.chkKamoku38.Name = "chkKamoku38"
        Me.chkKamoku38.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku38.TabIndex = 28
        Me.chkKamoku38.Text = "道徳内容項目"
        Me.chkKamoku38.UseVisualStyleBackColor = True
        '
        'chkKamoku37
        '
        Me.chkKamoku37.AutoSize = True
        Me.chkKamoku37.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku37.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku37.Location = New System.Drawing.Point(146, 400)
        Me.chkKamoku37.Name = "chkKamoku37"
        Me.chkKamoku37.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku37.TabIndex = 28
        Me.chkKamoku37.Text = "道徳内容項目"
        Me.chkKamoku37.UseVisualStyleBackColor = True
        '
        'chkKamoku36
        '
        Me.chkKamoku36.AutoSize = True
        Me.chkKamoku36.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku36.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku36.Location = New System.Drawing.Point(146, 376)
        Me.chkKamoku36.Name = "chkKamoku36"
        Me.chkKamoku36.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku36.TabIndex = 28
        Me.chkKamoku36.Text = "道徳内容項目"
        Me.chkKamoku36.UseVisualStyleBackColor = True
        '
        'chkKamoku35
        '
        Me.chkKamoku35.AutoSize = True
        Me.chkKamoku35.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku35.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku35.Location = New System.Drawing.Point(146, 352)
        Me.chkKamoku35.Name = "chkKamoku35"
        Me.chkKamoku35.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku35.TabIndex = 28
        Me.chkKamoku35.Text = "道徳内容項目"
        Me.chkKamoku35.UseVisualStyleBackColor = True
        '
        'chkKamoku34
        '
        Me.chkKamoku34.AutoSize = True
        Me.chkKamoku34.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku34.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku34.Location = New System.Drawing.Point(146, 328)
        Me.chkKamoku34.Name = "chkKamoku34"
        Me.chkKamoku34.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku34.TabIndex = 28
        Me.chkKamoku34.Text = "道徳内容項目"
        Me.chkKamoku34.UseVisualStyleBackColor = True
        '
        'chkKamoku33
        '
        Me.chkKamoku33.AutoSize = True
        Me.chkKamoku33.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku33.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku33.Location = New System.Drawing.Point(146, 304)
        Me.chkKamoku33.Name = "chkKamoku33"
        Me.chkKamoku33.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku33.TabIndex = 28
        Me.chkKamoku33.Text = "道徳内容項目"
        Me.chkKamoku33.UseVisualStyleBackColor = True
        '
        'chkKamoku32
        '
        Me.chkKamoku32.AutoSize = True
        Me.chkKamoku32.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku32.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku32.Location = New System.Drawing.Point(146, 280)
        Me.chkKamoku32.Name = "chkKamoku32"
        Me.chkKamoku32.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku32.TabIndex = 28
        Me.chkKamoku32.Text = "道徳内容項目"
        Me.chkKamoku32.UseVisualStyleBackColor = True
        '
        'chkKamoku31
        '
        Me.chkKamoku31.AutoSize = True
        Me.chkKamoku31.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku31.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku31.Location = New System.Drawing.Point(146, 256)
        Me.chkKamoku31.Name = "chkKamoku31"
        Me.chkKamoku31.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku31.TabIndex = 28
        Me.chkKamoku31.Text = "道徳内容項目"
        Me.chkKamoku31.UseVisualStyleBackColor = True
        '
        'chkKamoku30
        '
        Me.chkKamoku30.AutoSize = True
        Me.chkKamoku30.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku30.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku30.Location = New System.Drawing.Point(146, 232)
        Me.chkKamoku30.Name = "chkKamoku30"
        Me.chkKamoku30.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku30.TabIndex = 28
        Me.chkKamoku30.Text = "道徳内容項目"
        Me.chkKamoku30.UseVisualStyleBackColor = True
        '
        'chkKamoku29
        '
        Me.chkKamoku29.AutoSize = True
        Me.chkKamoku29.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku29.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku29.Location = New System.Drawing.Point(146, 208)
        Me.chkKamoku29.Name = "chkKamoku29"
        Me.chkKamoku29.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku29.TabIndex = 27
        Me.chkKamoku29.Text = "道徳内容項目"
        Me.chkKamoku29.UseVisualStyleBackColor = True
        '
        'chkKamoku28
        '
        Me.chkKamoku28.AutoSize = True
        Me.chkKamoku28.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku28.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku28.Location = New System.Drawing.Point(146, 184)
        Me.chkKamoku28.Name = "chkKamoku28"
        Me.chkKamoku28.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku28.TabIndex = 26
        Me.chkKamoku28.Text = "道徳内容項目"
        Me.chkKamoku28.UseVisualStyleBackColor = True
        '
        'chkKamoku27
        '
        Me.chkKamoku27.AutoSize = True
        Me.chkKamoku27.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku27.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku27.Location = New System.Drawing.Point(146, 160)
        Me.chkKamoku27.Name = "chkKamoku27"
        Me.chkKamoku27.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku27.TabIndex = 25
        Me.chkKamoku27.Text = "道徳内容項目"
        Me.chkKamoku27.UseVisualStyleBackColor = True
        '
        'chkKamoku26
        '
        Me.chkKamoku26.AutoSize = True
        Me.chkKamoku26.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku26.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku26.Location = New System.Drawing.Point(146, 136)
        Me.chkKamoku26.Name = "chkKamoku26"
        Me.chkKamoku26.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku26.TabIndex = 24
        Me.chkKamoku26.Text = "道徳内容項目"
        Me.chkKamoku26.UseVisualStyleBackColor = True
        '
        'chkKamoku25
        '
        Me.chkKamoku25.AutoSize = True
        Me.chkKamoku25.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku25.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku25.Location = New System.Drawing.Point(146, 112)
        Me.chkKamoku25.Name = "chkKamoku25"
        Me.chkKamoku25.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku25.TabIndex = 23
        Me.chkKamoku25.Text = "道徳内容項目"
        Me.chkKamoku25.UseVisualStyleBackColor = True
        '
        'chkKamoku24
        '
        Me.chkKamoku24.AutoSize = True
        Me.chkKamoku24.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku24.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku24.Location = New System.Drawing.Point(146, 88)
        Me.chkKamoku24.Name = "chkKamoku24"
        Me.chkKamoku24.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku24.TabIndex = 22
        Me.chkKamoku24.Text = "道徳内容項目"
        Me.chkKamoku24.UseVisualStyleBackColor = True
        '
        'chkKamoku23
        '
        Me.chkKamoku23.AutoSize = True
        Me.chkKamoku23.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku23.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku23.Location = New System.Drawing.Point(146, 64)
        Me.chkKamoku23.Name = "chkKamoku23"
        Me.chkKamoku23.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku23.TabIndex = 21
        Me.chkKamoku23.Text = "道徳内容項目"
        Me.chkKamoku23.UseVisualStyleBackColor = True
        '
        'chkKamoku22
        '
        Me.chkKamoku22.AutoSize = True
        Me.chkKamoku22.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku22.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku22.Location = New System.Drawing.Point(146, 40)
        Me.chkKamoku22.Name = "chkKamoku22"
        Me.chkKamoku22.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku22.TabIndex = 20
        Me.chkKamoku22.Text = "道徳内容項目"
        Me.chkKamoku22.UseVisualStyleBackColor = True
        '
        'chkKamoku21
        '
        Me.chkKamoku21.AutoSize = True
        Me.chkKamoku21.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku21.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku21.Location = New System.Drawing.Point(146, 16)
        Me.chkKamoku21.Name = "chkKamoku21"
        Me.chkKamoku21.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku21.TabIndex = 19
        Me.chkKamoku21.Text = "道徳内容項目"
        Me.chkKamoku21.UseVisualStyleBackColor = True
        '
        'chkKamoku20
        '
        Me.chkKamoku20.AutoSize = True
        Me.chkKamoku20.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku20.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku20.Location = New System.Drawing.Point(23, 472)
        Me.chkKamoku20.Name = "chkKamoku20"
        Me.chkKamoku20.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku20.TabIndex = 18
        Me.chkKamoku20.Text = "道徳内容項目"
        Me.chkKamoku20.UseVisualStyleBackColor = True
        '
        'chkKamoku19
        '
        Me.chkKamoku19.AutoSize = True
        Me.chkKamoku19.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku19.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku19.Location = New System.Drawing.Point(23, 448)
        Me.chkKamoku19.Name = "chkKamoku19"
        Me.chkKamoku19.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku19.TabIndex = 17
        Me.chkKamoku19.Text = "道徳内容項目"
        Me.chkKamoku19.UseVisualStyleBackColor = True
        '
        'chkKamoku18
        '
        Me.chkKamoku18.AutoSize = True
        Me.chkKamoku18.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku18.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku18.Location = New System.Drawing.Point(23, 424)
        Me.chkKamoku18.Name = "chkKamoku18"
        Me.chkKamoku18.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku18.TabIndex = 16
        Me.chkKamoku18.Text = "道徳内容項目"
        Me.chkKamoku18.UseVisualStyleBackColor = True
        '
        'chkKamoku17
        '
        Me.chkKamoku17.AutoSize = True
        Me.chkKamoku17.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku17.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku17.Location = New System.Drawing.Point(23, 400)
        Me.chkKamoku17.Name = "chkKamoku17"
        Me.chkKamoku17.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku17.TabIndex = 15
        Me.chkKamoku17.Text = "道徳内容項目"
        Me.chkKamoku17.UseVisualStyleBackColor = True
        '
        'chkKamoku16
        '
        Me.chkKamoku16.AutoSize = True
        Me.chkKamoku16.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku16.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku16.Location = New System.Drawing.Point(23, 376)
        Me.chkKamoku16.Name = "chkKamoku16"
        Me.chkKamoku16.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku16.TabIndex = 14
        Me.chkKamoku16.Text = "道徳内容項目"
        Me.chkKamoku16.UseVisualStyleBackColor = True
        '
        'chkKamoku15
        '
        Me.chkKamoku15.AutoSize = True
        Me.chkKamoku15.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku15.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku15.Location = New System.Drawing.Point(23, 352)
        Me.chkKamoku15.Name = "chkKamoku15"
        Me.chkKamoku15.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku15.TabIndex = 13
        Me.chkKamoku15.Text = "道徳内容項目"
        Me.chkKamoku15.UseVisualStyleBackColor = True
        '
        'chkKamoku14
        '
        Me.chkKamoku14.AutoSize = True
        Me.chkKamoku14.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku14.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku14.Location = New System.Drawing.Point(23, 328)
        Me.chkKamoku14.Name = "chkKamoku14"
        Me.chkKamoku14.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku14.TabIndex = 12
        Me.chkKamoku14.Text = "道徳内容項目"
        Me.chkKamoku14.UseVisualStyleBackColor = True
        '
        'chkKamoku13
        '
        Me.chkKamoku13.AutoSize = True
        Me.chkKamoku13.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku13.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku13.Location = New System.Drawing.Point(23, 304)
        Me.chkKamoku13.Name = "chkKamoku13"
        Me.chkKamoku13.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku13.TabIndex = 11
        Me.chkKamoku13.Text = "道徳内容項目"
        Me.chkKamoku13.UseVisualStyleBackColor = True
        '
        'chkKamoku12
        '
        Me.chkKamoku12.AutoSize = True
        Me.chkKamoku12.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku12.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku12.Location = New System.Drawing.Point(23, 280)
        Me.chkKamoku12.Name = "chkKamoku12"
        Me.chkKamoku12.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku12.TabIndex = 10
        Me.chkKamoku12.Text = "道徳内容項目"
        Me.chkKamoku12.UseVisualStyleBackColor = True
        '
        'chkKamoku11
        '
        Me.chkKamoku11.AutoSize = True
        Me.chkKamoku11.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku11.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku11.Location = New System.Drawing.Point(23, 256)
        Me.chkKamoku11.Name = "chkKamoku11"
        Me.chkKamoku11.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku11.TabIndex = 9
        Me.chkKamoku11.Text = "道徳内容項目"
        Me.chkKamoku11.UseVisualStyleBackColor = True
        '
        'chkKamoku10
        '
        Me.chkKamoku10.AutoSize = True
        Me.chkKamoku10.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku10.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku10.Location = New System.Drawing.Point(23, 232)
        Me.chkKamoku10.Name = "chkKamoku10"
        Me.chkKamoku10.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku10.TabIndex = 8
        Me.chkKamoku10.Text = "道徳内容項目"
        Me.chkKamoku10.UseVisualStyleBackColor = True
        '
        'chkKamoku9
        '
        Me.chkKamoku9.AutoSize = True
        Me.chkKamoku9.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku9.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku9.Location = New System.Drawing.Point(23, 208)
        Me.chkKamoku9.Name = "chkKamoku9"
        Me.chkKamoku9.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku9.TabIndex = 7
        Me.chkKamoku9.Text = "道徳内容項目"
        Me.chkKamoku9.UseVisualStyleBackColor = True
        '
        'chkKamoku8
        '
        Me.chkKamoku8.AutoSize = True
        Me.chkKamoku8.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku8.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku8.Location = New System.Drawing.Point(23, 184)
        Me.chkKamoku8.Name = "chkKamoku8"
        Me.chkKamoku8.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku8.TabIndex = 6
        Me.chkKamoku8.Text = "道徳内容項目"
        Me.chkKamoku8.UseVisualStyleBackColor = True
        '
        'chkKamoku7
        '
        Me.chkKamoku7.AutoSize = True
        Me.chkKamoku7.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku7.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku7.Location = New System.Drawing.Point(23, 160)
        Me.chkKamoku7.Name = "chkKamoku7"
        Me.chkKamoku7.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku7.TabIndex = 5
        Me.chkKamoku7.Text = "道徳内容項目"
        Me.chkKamoku7.UseVisualStyleBackColor = True
        '
        'chkKamoku6
        '
        Me.chkKamoku6.AutoSize = True
        Me.chkKamoku6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKamoku6.ForeColor = System.Drawing.Color.Black
        Me.chkKamoku6.Location = New System.Drawing.Point(23, 136)
        Me.chkKamoku6.Name = "chkKamoku6"
        Me.chkKamoku6.Size = New System.Drawing.Size(106, 24)
        Me.chkKamoku6.TabIndex = 4
        Me.chkKamoku6.Text = "道徳内容項目"
        Me.chkKamoku6.UseVisualStyleBackColor = True
        '
        'chkKamoku2
        '
        Me.chkKamoku2.AutoSize = True
    End Sub

End Class

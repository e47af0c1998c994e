Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SyuuanPrint2021))
        '
        'cmbTuKugiri3
        '
        Me.cmbTuKugiri3.Items.AddRange(New Object() {"改行", "空白", ","})
        Me.cmbTuKugiri3.Location = New System.Drawing.Point(115, 35)
        Me.cmbTuKugiri3.Name = "cmbTuKugiri3"
        Me.cmbTuKugiri3.Size = New System.Drawing.Size(121, 24)
        Me.cmbTuKugiri3.TabIndex = 3
        Me.cmbTuKugiri3.Value = ""
        Me.cmbTuKugiri3.格納場所 = "通信区切り記号３"
        '
        'SyuuanEdit6
        '
        Me.SyuuanEdit6.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SyuuanEdit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SyuuanEdit6.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.SyuuanEdit6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.SyuuanEdit6.ForeColor = System.Drawing.Color.Black
        Me.SyuuanEdit6.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.SyuuanEdit6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.SyuuanEdit6.Location = New System.Drawing.Point(117, 66)
        Me.SyuuanEdit6.MaxLength = 20
        Me.SyuuanEdit6.Name = "SyuuanEdit6"
        Me.SyuuanEdit6.NoChangeBackColor = False
        Me.SyuuanEdit6.ScrollBarControl = True
        Me.SyuuanEdit6.ShowContextMenu = False
        Me.SyuuanEdit6.Size = New System.Drawing.Size(136, 24)
        Me.SyuuanEdit6.TabIndex = 5
        Me.SyuuanEdit6.TagSave = False
        Me.SyuuanEdit6.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.SyuuanEdit6.WordWrap = False
        Me.SyuuanEdit6.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.SyuuanEdit6.格納場所 = "通信持ち物内容３"
        '
        'txtTuTitle3
        '
        Me.txtTuTitle3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTuTitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTuTitle3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtTuTitle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtTuTitle3.ForeColor = System.Drawing.Color.Black
        Me.txtTuTitle3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtTuTitle3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTuTitle3.Location = New System.Drawing.Point(117, 5)
        Me.txtTuTitle3.MaxLength = 20
        Me.txtTuTitle3.Name = "txtTuTitle3"
        Me.txtTuTitle3.NoChangeBackColor = False
        Me.txtTuTitle3.ScrollBarControl = True
        Me.txtTuTitle3.ShowContextMenu = False
        Me.txtTuTitle3.Size = New System.Drawing.Size(136, 24)
        Me.txtTuTitle3.TabIndex = 1
        Me.txtTuTitle3.TagSave = False
        Me.txtTuTitle3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtTuTitle3.WordWrap = False
        Me.txtTuTitle3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.txtTuTitle3.格納場所 = "通信タイトル内容３"
        '
        'chkTuTitle3
        '
        Me.chkTuTitle3.AutoSize = True
        Me.chkTuTitle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuTitle3.ForeColor = System.Drawing.Color.Black
        Me.chkTuTitle3.Location = New System.Drawing.Point(6, 9)
        Me.chkTuTitle3.Name = "chkTuTitle3"
        Me.chkTuTitle3.Size = New System.Drawing.Size(82, 17)
        Me.chkTuTitle3.TabIndex = 0
        Me.chkTuTitle3.Text = "タイトル"
        Me.chkTuTitle3.UseVisualStyleBackColor = True
        Me.chkTuTitle3.格納場所 = "通信タイトル３"
        '
        'chkTuMotimono3
        '
        Me.chkTuMotimono3.AutoSize = True
        Me.chkTuMotimono3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuMotimono3.ForeColor = System.Drawing.Color.Black
        Me.chkTuMotimono3.Location = New System.Drawing.Point(6, 70)
        Me.chkTuMotimono3.Name = "chkTuMotimono3"
        Me.chkTuMotimono3.Size = New System.Drawing.Size(68, 17)
        Me.chkTuMotimono3.TabIndex = 4
        Me.chkTuMotimono3.Text = "持ち物"
        Me.chkTuMotimono3.UseVisualStyleBackColor = True
        Me.chkTuMotimono3.格納場所 = "通信持ち物３"
        '
        'chkTuKugiri3
        '
        Me.chkTuKugiri3.AutoSize = True
        Me.chkTuKugiri3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuKugiri3.ForeColor = System.Drawing.Color.Black
        Me.chkTuKugiri3.Location = New System.Drawing.Point(6, 40)
        Me.chkTuKugiri3.Name = "chkTuKugiri3"
        Me.chkTuKugiri3.Size = New System.Drawing.Size(110, 17)
        Me.chkTuKugiri3.TabIndex = 2
        Me.chkTuKugiri3.Text = "単元の区切り"
        Me.chkTuKugiri3.UseVisualStyleBackColor = True
        Me.chkTuKugiri3.格納場所 = "通信区切り３"
        '
        'chkTuYobi3
        '
        Me.chkTuYobi3.AutoSize = True
        Me.chkTuYobi3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuYobi3.ForeColor = System.Drawing.Color.Black
        Me.chkTuYobi3.Location = New System.Drawing.Point(6, 99)
        Me.chkTuYobi3.Name = "chkTuYobi3"
        Me.chkTuYobi3.Size = New System.Drawing.Size(68, 17)
        Me.chkTuYobi3.TabIndex = 6
        Me.chkTuYobi3.Text = "予備欄"
        Me.chkTuYobi3.UseVisualStyleBackColor = True
        Me.chkTuYobi3.格納場所 = "通信予備欄３"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel16)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(474, 192)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力項目"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.cmbRenkei)
        Me.Panel16.Controls.Add(Me.rdbTusin4)
        Me.Panel16.Controls.Add(Me.cmbTuWeek)
        Me.Panel16.Controls.Add(Me.Panel17)
        Me.Panel16.Controls.Add(Me.cmbTuMonth2)
        Me.Panel16.Controls.Add(Me.cmbTuMonth1)
        Me.Panel16.Controls.Add(Me.rdbTusin3)
        Me.Panel16.Controls.Add(Me.rdbTusin2)
        Me.Panel16.Controls.Add(Me.rdbTusin1)
        Me.Panel16.Location = New System.Drawing.Point(19, 20)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(355, 166)
        Me.Panel16.TabIndex = 0
        '
        'cmbRenkei
        '
        Me.cmbRenkei.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbRenkei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRenkei.Enabled = False
        Me.cmbRenkei.FirstBrank = False
        Me.cmbRenkei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRenkei.FormattingEnabled = True
        Me.cmbRenkei.ItemHeight = 18
        Me.cmbRenkei.Items.AddRange(New Object() {"C4th(EDUCOM)"})
        Me.cmbRenkei.Location = New System.Drawing.Point(173, 125)
        Me.cmbRenkei.Name = "cmbRenkei"
        Me.cmbRenkei.Size = New System.Drawing.Size(121, 24)
        Me.cmbRenkei.TabIndex = 8
        Me.cmbRenkei.Value = ""
        '
        'rdbTusin4
        '
        Me.rdbTusin4.AutoSize = True
        Me.rdbTusin4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTusin4.ForeColor = System.Drawing.Color.Black
        Me.rdbTusin4.Location = New System.Drawing.Point(6, 127)
        Me.rdbTusin4.Name = "rdbTusin4"
        Me.rdbTusin4.Size = New System.Drawing.Size(165, 17)
        Me.rdbTusin4.TabIndex = 7
        Me.rdbTusin4.TabStop = True
        Me.rdbTusin4.Text = "校務支援システム連携"
        Me.rdbTusin4.UseVisualStyleBackColor = True
        Me.rdbTusin4.オンの値 = 4
        Me.rdbTusin4.使用可否連携１ = Me.cmbRenkei
        Me.rdbTusin4.格納場所 = "通信出力形式"
        '
        'cmbTuWeek
        '
        Me.cmbTuWeek.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTuWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuWeek.FirstBrank = False
        Me.cmbTuWeek.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTuWeek.FormattingEnabled = True
        Me.cmbTuWeek.ItemHeight = 18
        Me.cmbTuWeek.Location = New System.Drawing.Point(132, 67)
        Me.cmbTuWeek.Name = "cmbTuWeek"
        Me.cmbTuWeek.P_CL = Nothing
        Me.cmbTuWeek.P_READONLY = False
        Me.cmbTuWeek.P_YJ = 0
        Me.cmbTuWeek.SelectedValue = Nothing
        Me.cmbTuWeek.Size = New System.Drawing.Size(209, 24)
        Me.cmbTuWeek.TabIndex = 4
        Me.cmbTuWeek.Value = ""
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.rdbTuGyoji2)
        Me.Panel17.Controls.Add(Me.rdbTuGyoji1)
        Me.Panel17.Location = New System.Drawing.Point(18, 31)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(334, 32)
        Me.Panel17.TabIndex = 3
        '
        'rdbTuGyoji2
        '
        Me.rdbTuGyoji2.AutoSize = True
        Me.rdbTuGyoji2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTuGyoji2.ForeColor = System.Drawing.Color.Black
        Me.rdbTuGyoji2.Location = New System.Drawing.Point(9, 8)
        Me.rdbTuGyoji2.Name = "rdbTuGyoji2"
        Me.rdbTuGyoji2.Size = New System.Drawing.Size(109, 17)
        Me.rdbTuGyoji2.TabIndex = 0
        Me.rdbTuGyoji2.Text = "ブロック形式"
        Me.rdbTuGyoji2.UseVisualStyleBackColor = True
        Me.rdbTuGyoji2.オンの値 = 1
        Me.rdbTuGyoji2.格納場所 = "通信行事予定"
        '
        'rdbTuGyoji1
        '
        Me.rdbTuGyoji1.AutoSize = True
        Me.rdbTuGyoji1.Checked = True
        Me.rdbTuGyoji1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTuGyoji1.ForeColor = System.Drawing.Color.Black
        Me.rdbTuGyoji1.Location = New System.Drawing.Point(144, 8)
        Me.rdbTuGyoji1.Name = "rdbTuGyoji1"
        Me.rdbTuGyoji1.Size = New System.Drawing.Size(179, 17)
        Me.rdbTuGyoji1.TabIndex = 1
        Me.rdbTuGyoji1.TabStop = True
        Me.rdbTuGyoji1.Text = "ホリゾンタル形式(横罫)"
        Me.rdbTuGyoji1.UseVisualStyleBackColor = True
        Me.rdbTuGyoji1.オンの値 = 2
        Me.rdbTuGyoji1.格納場所 = "通信行事予定"
        '
        'cmbTuMonth2
        '
        Me.cmbTuMonth2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTuMonth2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuMonth2.FirstBrank = False
        Me.cmbTuMonth2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTuMonth2.FormattingEnabled = True
        Me.cmbTuMonth2.ItemHeight = 18
        Me.cmbTuMonth2.Location = New System.Drawing.Point(132, 96)
        Me.cmbTuMonth2.Name = "cmbTuMonth2"
        Me.cmbTuMonth2.SelectedValue = 0
        Me.cmbTuMonth2.Size = New System.Drawing.Size(74, 24)
        Me.cmbTuMonth2.TabIndex = 6
        Me.cmbTuMonth2.Value = ""
        '
        'cmbTuMonth1
        '
        Me.cmbTuMonth1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTuMonth1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuMonth1.FirstBrank = False
        Me.cmbTuMonth1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTuMonth1.FormattingEnabled = True
        Me.cmbTuMonth1.ItemHeight = 18
        Me.cmbTuMonth1.Location = New System.Drawing.Point(133, 4)
        Me.cmbTuMonth1.Name = "cmbTuMonth1"
        Me.cmbTuMonth1.SelectedValue = 0
        Me.cmbTuMonth1.Size = New System.Drawing.Size(74, 24)
        Me.cmbTuMonth1.TabIndex = 2
        Me.cmbTuMonth1.Value = ""
        '
        'rdbTusin3
        '
        Me.rdbTusin3.AutoSize = True
        Me.rdbTusin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTusin3.ForeColor = System.Drawing.Color.Black
        Me.rdbTusin3.Location = New System.Drawing.Point(6, 99)
        Me.rdbTusin3.Name = "rdbTusin3"
        Me.rdbTusin3.Size = New System.Drawing.Size(123, 17)
        Me.rdbTusin3.TabIndex = 5
        Me.rdbTusin3.Text = "月の学習予定表"
        Me.rdbTusin3.UseVisualStyleBackColor = True
        Me.rdbTusin3.オンの値 = 3
        Me.rdbTusin3.使用可否連携１ = Me.cmbTuMonth2
        Me.rdbTusin3.格納場所 = "通信出力形式"
        '
        'rdbTusin2
        '
        Me.rdbTusin2.AutoSize = True
        Me.rdbTusin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTusin2.ForeColor = System.Drawing.Color.Black
        Me.rdbTusin2.Location = New System.Drawing.Point(6, 71)
        Me.rdbTusin2.Name = "rdbTusin2"
        Me.rdbTusin2.Size = New System.Drawing.Size(123, 17)
        Me.rdbTusin2.TabIndex = 3
        Me.rdbTusin2.Text = "週の学習予定表"
        Me.rdbTusin2.UseVisualStyleBackColor = True
        Me.rdbTusin2.オンの値 = 2
        Me.rdbTusin2.使用可否連携１ = Me.cmbTuWeek
        Me.rdbTusin2.格納場所 = "通信出力形式"
        '
        'rdbTusin1
        '
        Me.rdbTusin1.AutoSize = True
        Me.rdbTusin1.Checked = True
        Me.rdbTusin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTusin1.ForeColor = System.Drawing.Color.Black
        Me.rdbTusin1.Location = New System.Drawing.Point(6, 8)
        Me.rdbTusin1.Name = "rdbTusin1"
        Me.rdbTusin1.Size = New System.Drawing.Size(95, 17)
        Me.rdbTusin1.TabIndex = 0
        Me.rdbTusin1.TabStop = True
        Me.rdbTusin1.Text = "行事予定表"
        Me.rdbTusin1.UseVisualStyleBackColor = True
        Me.rdbTusin1.オンの値 = 1
        Me.rdbTusin1.使用可否連携１ = Me.cmbTuMonth1
        Me.rdbTusin1.使用可否連携２ = Me.Panel17
        Me.rdbTusin1.格納場所 = "通信出力形式"
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'SyuuanCheckBox4
        '
        Me.SyuuanCheckBox4.AutoSize = True
        Me.SyuuanCheckBox4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyuuanCheckBox4.ForeColor = System.Drawing.Color.Black
        Me.SyuuanCheckBox4.Location = New System.Drawing.Point(97, 7)
        Me.SyuuanCheckBox4.Name = "SyuuanCheckBox4"
        Me.SyuuanCheckBox4.Size = New System.Drawing.Size(145, 24)
        Me.SyuuanCheckBox4.TabIndex = 1
        Me.SyuuanCheckBox4.Text = "学習指導実施時数表"
        Me.SyuuanCheckBox4.UseVisualStyleBackColor = True
        Me.SyuuanCheckBox4.格納場所 = "学習指導実施時数表出力"
        '
        'F_SyuuanPrint2021
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1207, 709)
        Me.Controls.Add(Me.tabPrint)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SyuuanPrint2021"
        Me.Text = "〇〇の設定"
        Me.TitleString = "〇〇の設定"
        Me.Controls.SetChildIndex(Me.tabPrint, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.tabPrint.ResumeLayout(False)
        Me.tpgOne.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.pnlFont1.ResumeLayout(False)
        Me.pnlFont.ResumeLayout(False)
        Me.pnlFont.PerformLayout()
        Me.pnlYosiki.ResumeLayout(False)
        Me.pnlYosiki.PerformLayout()
        Me.pnlPaper1.ResumeLayout(False)
        Me.pnlPaper1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.txtJisuu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJisuu4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyuuan3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyuuan4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.txtTeacher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTeacher2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyuuan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyuuan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJisuu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJisuu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKumi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeninA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeninD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeninC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeninB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKeninE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgTwo.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.pnlPaper2.ResumeLayout(False)
        Me.pnlPaper2.PerformLayout()
        Me.pnlFont2.ResumeLayout(False)
        Me.pnlFont2.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.txtKumi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.ComEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.ComEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.tpgJisuu.ResumeLayout(False)
        Me.grpKamoku.ResumeLayout(False)
        Me.grpKamoku.PerformLayout()
        Me.grpPaper3.ResumeLayout(False)
        Me.grpPaper3.PerformLayout()
        Me.grpJisuu.ResumeLayout(False)
        Me.grpJisuu.PerformLayout()
        Me.pnlHansei.ResumeLayout(False)
        Me.pnlHansei.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlZanJisuu.ResumeLayout(False)
        Me.pnlZanJisuu.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.pnlJisuuHyoki.ResumeLayout(False)
        Me.pnlJisuuHyoki.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.pnlKenin.ResumeLayout(False)
        Me.pnlKenin.PerformLayout()
        CType(Me.ComEdit13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEdit16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTeacher3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKumi3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tpgTuusin.ResumeLayout(False)
        Me.grpTangen.ResumeLayout(False)
        CType(Me.sprKamoku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKamoku_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTangen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprTangen_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.pnlOption4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlOption1.ResumeLayout(False)
        Me.pnlOption1.PerformLayout()
        CType(Me.txtTuTitle1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOption2.ResumeLayout(False)
        Me.pnlOption2.PerformLayout()
        CType(Me.SyuuanEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTuTitle2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOption3.ResumeLayout(False)
        Me.pnlOption3.PerformLayout()
        CType(Me.SyuuanEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTuTitle3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class F_Kamoku
    Inherits ComControl.ComHimaSubForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'txtKamoku21
        '
        Me.txtKamoku21.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku21.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku21.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku21.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku21.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku21.Location = New System.Drawing.Point(306, 465)
        Me.txtKamoku21.MaxLength = 5
        Me.txtKamoku21.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku21.Name = "txtKamoku21"
        Me.txtKamoku21.NoChangeBackColor = False
        Me.txtKamoku21.ScrollBarControl = True
        Me.txtKamoku21.ShowContextMenu = False
        Me.txtKamoku21.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku21.TabIndex = 60
        Me.txtKamoku21.TagSave = False
        Me.txtKamoku21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku21.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku21.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku21.WordWrap = False
        Me.txtKamoku21.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku22
        '
        Me.txtKamoku22.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku22.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku22.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku22.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku22.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku22.Location = New System.Drawing.Point(306, 487)
        Me.txtKamoku22.MaxLength = 5
        Me.txtKamoku22.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku22.Name = "txtKamoku22"
        Me.txtKamoku22.NoChangeBackColor = False
        Me.txtKamoku22.ScrollBarControl = True
        Me.txtKamoku22.ShowContextMenu = False
        Me.txtKamoku22.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku22.TabIndex = 63
        Me.txtKamoku22.TagSave = False
        Me.txtKamoku22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku22.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku22.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku22.WordWrap = False
        Me.txtKamoku22.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku23
        '
        Me.txtKamoku23.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku23.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku23.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku23.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku23.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku23.Location = New System.Drawing.Point(306, 509)
        Me.txtKamoku23.MaxLength = 5
        Me.txtKamoku23.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku23.Name = "txtKamoku23"
        Me.txtKamoku23.NoChangeBackColor = False
        Me.txtKamoku23.ScrollBarControl = True
        Me.txtKamoku23.ShowContextMenu = False
        Me.txtKamoku23.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku23.TabIndex = 66
        Me.txtKamoku23.TagSave = False
        Me.txtKamoku23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku23.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku23.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku23.WordWrap = False
        Me.txtKamoku23.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku24
        '
        Me.txtKamoku24.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku24.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku24.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku24.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku24.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku24.Location = New System.Drawing.Point(306, 531)
        Me.txtKamoku24.MaxLength = 5
        Me.txtKamoku24.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku24.Name = "txtKamoku24"
        Me.txtKamoku24.NoChangeBackColor = False
        Me.txtKamoku24.ScrollBarControl = True
        Me.txtKamoku24.ShowContextMenu = False
        Me.txtKamoku24.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku24.TabIndex = 69
        Me.txtKamoku24.TagSave = False
        Me.txtKamoku24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku24.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku24.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku24.WordWrap = False
        Me.txtKamoku24.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku25
        '
        Me.txtKamoku25.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku25.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku25.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku25.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku25.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku25.Location = New System.Drawing.Point(306, 553)
        Me.txtKamoku25.MaxLength = 5
        Me.txtKamoku25.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku25.Name = "txtKamoku25"
        Me.txtKamoku25.NoChangeBackColor = False
        Me.txtKamoku25.ScrollBarControl = True
        Me.txtKamoku25.ShowContextMenu = False
        Me.txtKamoku25.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku25.TabIndex = 72
        Me.txtKamoku25.TagSave = False
        Me.txtKamoku25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku25.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku25.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku25.WordWrap = False
        Me.txtKamoku25.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku26
        '
        Me.txtKamoku26.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku26.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku26.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku26.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku26.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku26.Location = New System.Drawing.Point(306, 575)
        Me.txtKamoku26.MaxLength = 5
        Me.txtKamoku26.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku26.Name = "txtKamoku26"
        Me.txtKamoku26.NoChangeBackColor = False
        Me.txtKamoku26.ScrollBarControl = True
        Me.txtKamoku26.ShowContextMenu = False
        Me.txtKamoku26.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku26.TabIndex = 75
        Me.txtKamoku26.TagSave = False
        Me.txtKamoku26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku26.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku26.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku26.WordWrap = False
        Me.txtKamoku26.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku27
        '
        Me.txtKamoku27.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku27.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku27.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku27.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku27.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku27.Location = New System.Drawing.Point(306, 597)
        Me.txtKamoku27.MaxLength = 5
        Me.txtKamoku27.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku27.Name = "txtKamoku27"
        Me.txtKamoku27.NoChangeBackColor = False
        Me.txtKamoku27.ScrollBarControl = True
        Me.txtKamoku27.ShowContextMenu = False
        Me.txtKamoku27.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku27.TabIndex = 78
        Me.txtKamoku27.TagSave = False
        Me.txtKamoku27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku27.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku27.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku27.WordWrap = False
        Me.txtKamoku27.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku28
        '
        Me.txtKamoku28.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku28.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku28.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku28.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku28.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku28.Location = New System.Drawing.Point(306, 619)
        Me.txtKamoku28.MaxLength = 5
        Me.txtKamoku28.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku28.Name = "txtKamoku28"
        Me.txtKamoku28.NoChangeBackColor = False
        Me.txtKamoku28.ScrollBarControl = True
        Me.txtKamoku28.ShowContextMenu = False
        Me.txtKamoku28.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku28.TabIndex = 81
        Me.txtKamoku28.TagSave = False
        Me.txtKamoku28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku28.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku28.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku28.WordWrap = False
        Me.txtKamoku28.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku29
        '
        Me.txtKamoku29.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku29.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku29.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku29.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku29.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku29.Location = New System.Drawing.Point(306, 641)
        Me.txtKamoku29.MaxLength = 5
        Me.txtKamoku29.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku29.Name = "txtKamoku29"
        Me.txtKamoku29.NoChangeBackColor = False
        Me.txtKamoku29.ScrollBarControl = True
        Me.txtKamoku29.ShowContextMenu = False
        Me.txtKamoku29.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku29.TabIndex = 84
        Me.txtKamoku29.TagSave = False
        Me.txtKamoku29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku29.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku29.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku29.Visible = False
        Me.txtKamoku29.WordWrap = False
        Me.txtKamoku29.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtKamoku30
        '
        Me.txtKamoku30.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku30.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku30.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku30.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku30.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku30.Location = New System.Drawing.Point(306, 663)
        Me.txtKamoku30.MaxLength = 5
        Me.txtKamoku30.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtKamoku30.Name = "txtKamoku30"
        Me.txtKamoku30.NoChangeBackColor = False
        Me.txtKamoku30.ScrollBarControl = True
        Me.txtKamoku30.ShowContextMenu = False
        Me.txtKamoku30.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku30.TabIndex = 87
        Me.txtKamoku30.TagSave = False
        Me.txtKamoku30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku30.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku30.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku30.Visible = False
        Me.txtKamoku30.WordWrap = False
        Me.txtKamoku30.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'lblSubject
        '
        Me.lblSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSubject.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSubject.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblSubject.Location = New System.Drawing.Point(510, 1)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(121, 24)
        Me.lblSubject.TabIndex = 42
        Me.lblSubject.Text = "教科"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkKamoku1
        '
        Me.chkKamoku1.AutoSize = True
        Me.chkKamoku1.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku1.Location = New System.Drawing.Point(31, 3)
        Me.chkKamoku1.Name = "chkKamoku1"
        Me.chkKamoku1.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku1.TabIndex = 0
        Me.chkKamoku1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku1.UseVisualStyleBackColor = False
        '
        'cmbKamoku1
        '
        Me.cmbKamoku1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku1.FirstBrank = False
        Me.cmbKamoku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku1.FormattingEnabled = True
        Me.cmbKamoku1.IntegralHeight = False
        Me.cmbKamoku1.Location = New System.Drawing.Point(511, 25)
        Me.cmbKamoku1.Name = "cmbKamoku1"
        Me.cmbKamoku1.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku1.TabIndex = 2
        Me.cmbKamoku1.Value = ""
        '
        'cmbKamoku2
        '
        Me.cmbKamoku2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku2.FirstBrank = False
        Me.cmbKamoku2.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku2.FormattingEnabled = True
        Me.cmbKamoku2.IntegralHeight = False
        Me.cmbKamoku2.Location = New System.Drawing.Point(511, 47)
        Me.cmbKamoku2.Name = "cmbKamoku2"
        Me.cmbKamoku2.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku2.TabIndex = 5
        Me.cmbKamoku2.Value = ""
        '
        'cmbKamoku4
        '
        Me.cmbKamoku4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku4.FirstBrank = False
        Me.cmbKamoku4.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku4.FormattingEnabled = True
        Me.cmbKamoku4.IntegralHeight = False
        Me.cmbKamoku4.Location = New System.Drawing.Point(511, 91)
        Me.cmbKamoku4.Name = "cmbKamoku4"
        Me.cmbKamoku4.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku4.TabIndex = 11
        Me.cmbKamoku4.Value = ""
        '
        'cmbKamoku3
        '
        Me.cmbKamoku3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku3.FirstBrank = False
        Me.cmbKamoku3.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku3.FormattingEnabled = True
        Me.cmbKamoku3.IntegralHeight = False
        Me.cmbKamoku3.Location = New System.Drawing.Point(511, 69)
        Me.cmbKamoku3.Name = "cmbKamoku3"
        Me.cmbKamoku3.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku3.TabIndex = 8
        Me.cmbKamoku3.Value = ""
        '
        'cmbKamoku5
        '
        Me.cmbKamoku5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku5.FirstBrank = False
        Me.cmbKamoku5.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku5.FormattingEnabled = True
        Me.cmbKamoku5.IntegralHeight = False
        Me.cmbKamoku5.Location = New System.Drawing.Point(511, 113)
        Me.cmbKamoku5.Name = "cmbKamoku5"
        Me.cmbKamoku5.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku5.TabIndex = 14
        Me.cmbKamoku5.Value = ""
        '
        'cmbKamoku6
        '
        Me.cmbKamoku6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku6.FirstBrank = False
        Me.cmbKamoku6.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku6.FormattingEnabled = True
        Me.cmbKamoku6.IntegralHeight = False
        Me.cmbKamoku6.Location = New System.Drawing.Point(511, 135)
        Me.cmbKamoku6.Name = "cmbKamoku6"
        Me.cmbKamoku6.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku6.TabIndex = 17
        Me.cmbKamoku6.Value = ""
        '
        'cmbKamoku7
        '
        Me.cmbKamoku7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku7.FirstBrank = False
        Me.cmbKamoku7.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku7.FormattingEnabled = True
        Me.cmbKamoku7.IntegralHeight = False
        Me.cmbKamoku7.Location = New System.Drawing.Point(511, 157)
        Me.cmbKamoku7.Name = "cmbKamoku7"
        Me.cmbKamoku7.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku7.TabIndex = 20
        Me.cmbKamoku7.Value = ""
        '
        'cmbKamoku8
        '
        Me.cmbKamoku8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku8.FirstBrank = False
        Me.cmbKamoku8.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku8.FormattingEnabled = True
        Me.cmbKamoku8.IntegralHeight = False
        Me.cmbKamoku8.Location = New System.Drawing.Point(511, 179)
        Me.cmbKamoku8.Name = "cmbKamoku8"
        Me.cmbKamoku8.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku8.TabIndex = 23
        Me.cmbKamoku8.Value = ""
        '
        'cmbKamoku9
        '
        Me.cmbKamoku9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku9.FirstBrank = False
        Me.cmbKamoku9.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku9.FormattingEnabled = True
        Me.cmbKamoku9.IntegralHeight = False
        Me.cmbKamoku9.Location = New System.Drawing.Point(511, 201)
        Me.cmbKamoku9.Name = "cmbKamoku9"
        Me.cmbKamoku9.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku9.TabIndex = 26
        Me.cmbKamoku9.Value = ""
        '
        'cmbKamoku10
        '
        Me.cmbKamoku10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku10.FirstBrank = False
        Me.cmbKamoku10.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku10.FormattingEnabled = True
        Me.cmbKamoku10.IntegralHeight = False
        Me.cmbKamoku10.Location = New System.Drawing.Point(511, 223)
        Me.cmbKamoku10.Name = "cmbKamoku10"
        Me.cmbKamoku10.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku10.TabIndex = 29
        Me.cmbKamoku10.Value = ""
        '
        'cmbKamoku11
        '
        Me.cmbKamoku11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku11.FirstBrank = False
        Me.cmbKamoku11.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku11.FormattingEnabled = True
        Me.cmbKamoku11.IntegralHeight = False
        Me.cmbKamoku11.Location = New System.Drawing.Point(511, 245)
        Me.cmbKamoku11.Name = "cmbKamoku11"
        Me.cmbKamoku11.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku11.TabIndex = 32
        Me.cmbKamoku11.Value = ""
        '
        'cmbKamoku12
        '
        Me.cmbKamoku12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku12.FirstBrank = False
        Me.cmbKamoku12.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku12.FormattingEnabled = True
        Me.cmbKamoku12.IntegralHeight = False
        Me.cmbKamoku12.Location = New System.Drawing.Point(511, 267)
        Me.cmbKamoku12.Name = "cmbKamoku12"
        Me.cmbKamoku12.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku12.TabIndex = 35
        Me.cmbKamoku12.Value = ""
        '
        'cmbKamoku13
        '
        Me.cmbKamoku13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku13.FirstBrank = False
        Me.cmbKamoku13.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku13.FormattingEnabled = True
        Me.cmbKamoku13.IntegralHeight = False
        Me.cmbKamoku13.Location = New System.Drawing.Point(511, 289)
        Me.cmbKamoku13.Name = "cmbKamoku13"
        Me.cmbKamoku13.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku13.TabIndex = 38
        Me.cmbKamoku13.Value = ""
        '
        'cmbKamoku14
        '
        Me.cmbKamoku14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku14.FirstBrank = False
        Me.cmbKamoku14.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku14.FormattingEnabled = True
        Me.cmbKamoku14.IntegralHeight = False
        Me.cmbKamoku14.Location = New System.Drawing.Point(511, 311)
        Me.cmbKamoku14.Name = "cmbKamoku14"
        Me.cmbKamoku14.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku14.TabIndex = 41
        Me.cmbKamoku14.Value = ""
        '
        'cmbKamoku15
        '
        Me.cmbKamoku15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku15.FirstBrank = False
        Me.cmbKamoku15.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku15.FormattingEnabled = True
        Me.cmbKamoku15.IntegralHeight = False
        Me.cmbKamoku15.Location = New System.Drawing.Point(511, 333)
        Me.cmbKamoku15.Name = "cmbKamoku15"
        Me.cmbKamoku15.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku15.TabIndex = 44
        Me.cmbKamoku15.Value = ""
        '
        'cmbKamoku16
        '
        Me.cmbKamoku16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku16.FirstBrank = False
        Me.cmbKamoku16.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku16.FormattingEnabled = True
        Me.cmbKamoku16.IntegralHeight = False
        Me.cmbKamoku16.Location = New System.Drawing.Point(511, 355)
        Me.cmbKamoku16.Name = "cmbKamoku16"
        Me.cmbKamoku16.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku16.TabIndex = 47
        Me.cmbKamoku16.Value = ""
        '
        'cmbKamoku17
        '
        Me.cmbKamoku17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku17.FirstBrank = False
        Me.cmbKamoku17.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku17.FormattingEnabled = True
        Me.cmbKamoku17.IntegralHeight = False
        Me.cmbKamoku17.Location = New System.Drawing.Point(511, 377)
        Me.cmbKamoku17.Name = "cmbKamoku17"
        Me.cmbKamoku17.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku17.TabIndex = 50
        Me.cmbKamoku17.Value = ""
        '
        'cmbKamoku18
        '
        Me.cmbKamoku18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku18.FirstBrank = False
        Me.cmbKamoku18.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku18.FormattingEnabled = True
        Me.cmbKamoku18.IntegralHeight = False
        Me.cmbKamoku18.Location = New System.Drawing.Point(511, 399)
        Me.cmbKamoku18.Name = "cmbKamoku18"
        Me.cmbKamoku18.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku18.TabIndex = 53
        Me.cmbKamoku18.Value = ""
        '
        'cmbKamoku19
        '
        Me.cmbKamoku19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku19.FirstBrank = False
        Me.cmbKamoku19.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku19.FormattingEnabled = True
        Me.cmbKamoku19.IntegralHeight = False
        Me.cmbKamoku19.Location = New System.Drawing.Point(511, 421)
        Me.cmbKamoku19.Name = "cmbKamoku19"
        Me.cmbKamoku19.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku19.TabIndex = 56
        Me.cmbKamoku19.Value = ""
        '
        'cmbKamoku20
        '
        Me.cmbKamoku20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku20.FirstBrank = False
        Me.cmbKamoku20.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku20.FormattingEnabled = True
        Me.cmbKamoku20.IntegralHeight = False
        Me.cmbKamoku20.Location = New System.Drawing.Point(511, 443)
        Me.cmbKamoku20.Name = "cmbKamoku20"
        Me.cmbKamoku20.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku20.TabIndex = 59
        Me.cmbKamoku20.Value = ""
        '
        'cmbKamoku21
        '
        Me.cmbKamoku21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku21.FirstBrank = False
        Me.cmbKamoku21.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku21.FormattingEnabled = True
        Me.cmbKamoku21.IntegralHeight = False
        Me.cmbKamoku21.Location = New System.Drawing.Point(511, 465)
        Me.cmbKamoku21.Name = "cmbKamoku21"
        Me.cmbKamoku21.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku21.TabIndex = 62
        Me.cmbKamoku21.Value = ""
        '
        'cmbKamoku22
        '
        Me.cmbKamoku22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku22.FirstBrank = False
        Me.cmbKamoku22.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku22.FormattingEnabled = True
        Me.cmbKamoku22.IntegralHeight = False
        Me.cmbKamoku22.Location = New System.Drawing.Point(511, 487)
        Me.cmbKamoku22.Name = "cmbKamoku22"
        Me.cmbKamoku22.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku22.TabIndex = 65
        Me.cmbKamoku22.Value = ""
        '
        'cmbKamoku23
        '
        Me.cmbKamoku23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku23.FirstBrank = False
        Me.cmbKamoku23.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku23.FormattingEnabled = True
        Me.cmbKamoku23.IntegralHeight = False
        Me.cmbKamoku23.Location = New System.Drawing.Point(511, 509)
        Me.cmbKamoku23.Name = "cmbKamoku23"
        Me.cmbKamoku23.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku23.TabIndex = 68
        Me.cmbKamoku23.Value = ""
        '
        'cmbKamoku24
        '
        Me.cmbKamoku24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku24.FirstBrank = False
        Me.cmbKamoku24.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku24.FormattingEnabled = True
        Me.cmbKamoku24.IntegralHeight = False
        Me.cmbKamoku24.Location = New System.Drawing.Point(511, 531)
        Me.cmbKamoku24.Name = "cmbKamoku24"
        Me.cmbKamoku24.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku24.TabIndex = 71
        Me.cmbKamoku24.Value = ""
        '
        'cmbKamoku25
        '
        Me.cmbKamoku25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku25.FirstBrank = False
        Me.cmbKamoku25.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku25.FormattingEnabled = True
        Me.cmbKamoku25.IntegralHeight = False
        Me.cmbKamoku25.Location = New System.Drawing.Point(511, 553)
        Me.cmbKamoku25.Name = "cmbKamoku25"
        Me.cmbKamoku25.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku25.TabIndex = 74
        Me.cmbKamoku25.Value = ""
        '
        'cmbKamoku26
        '
        Me.cmbKamoku26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku26.FirstBrank = False
        Me.cmbKamoku26.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku26.FormattingEnabled = True
        Me.cmbKamoku26.IntegralHeight = False
        Me.cmbKamoku26.Location = New System.Drawing.Point(511, 575)
        Me.cmbKamoku26.Name = "cmbKamoku26"
        Me.cmbKamoku26.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku26.TabIndex = 77
        Me.cmbKamoku26.Value = ""
        '
        'cmbKamoku27
        '
        Me.cmbKamoku27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku27.FirstBrank = False
        Me.cmbKamoku27.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku27.FormattingEnabled = True
        Me.cmbKamoku27.IntegralHeight = False
        Me.cmbKamoku27.Location = New System.Drawing.Point(511, 597)
        Me.cmbKamoku27.Name = "cmbKamoku27"
        Me.cmbKamoku27.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku27.TabIndex = 80
        Me.cmbKamoku27.Value = ""
        '
        'cmbKamoku28
        '
        Me.cmbKamoku28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku28.FirstBrank = False
        Me.cmbKamoku28.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku28.FormattingEnabled = True
        Me.cmbKamoku28.IntegralHeight = False
        Me.cmbKamoku28.Location = New System.Drawing.Point(511, 619)
        Me.cmbKamoku28.Name = "cmbKamoku28"
        Me.cmbKamoku28.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku28.TabIndex = 83
        Me.cmbKamoku28.Value = ""
        '
        'cmbKamoku29
        '
        Me.cmbKamoku29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku29.FirstBrank = False
        Me.cmbKamoku29.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku29.FormattingEnabled = True
        Me.cmbKamoku29.IntegralHeight = False
        Me.cmbKamoku29.Location = New System.Drawing.Point(511, 641)
        Me.cmbKamoku29.Name = "cmbKamoku29"
        Me.cmbKamoku29.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku29.TabIndex = 86
        Me.cmbKamoku29.Value = ""
        Me.cmbKamoku29.Visible = False
        '
        'cmbKamoku30
        '
        Me.cmbKamoku30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKamoku30.FirstBrank = False
        Me.cmbKamoku30.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKamoku30.FormattingEnabled = True
        Me.cmbKamoku30.IntegralHeight = False
        Me.cmbKamoku30.Location = New System.Drawing.Point(511, 663)
        Me.cmbKamoku30.Name = "cmbKamoku30"
        Me.cmbKamoku30.Size = New System.Drawing.Size(121, 22)
        Me.cmbKamoku30.TabIndex = 89
        Me.cmbKamoku30.Value = ""
        Me.cmbKamoku30.Visible = False
        '
        'pnlKamokuS1
        '
        Me.pnlKamokuS1.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS1.Controls.Add(Me.chkKamoku1)
        Me.pnlKamokuS1.Location = New System.Drawing.Point(2, 25)
        Me.pnlKamokuS1.Name = "pnlKamokuS1"
        Me.pnlKamokuS1.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS1.TabIndex = 0
        '
        'pnlKamokuS2
        '
        Me.pnlKamokuS2.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS2.Controls.Add(Me.chkKamoku2)
        Me.pnlKamokuS2.Location = New System.Drawing.Point(2, 47)
        Me.pnlKamokuS2.Name = "pnlKamokuS2"
        Me.pnlKamokuS2.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS2.TabIndex = 1
        '
        'chkKamoku2
        '
        Me.chkKamoku2.AutoSize = True
        Me.chkKamoku2.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku2.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku2.Name = "chkKamoku2"
        Me.chkKamoku2.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku2.TabIndex = 45
        Me.chkKamoku2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku2.UseVisualStyleBackColor = False
        '
        'pnlKamokuS3
        '
        Me.pnlKamokuS3.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS3.Controls.Add(Me.chkKamoku3)
        Me.pnlKamokuS3.Location = New System.Drawing.Point(2, 69)
        Me.pnlKamokuS3.Name = "pnlKamokuS3"
        Me.pnlKamokuS3.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS3.TabIndex = 2
        '
        'chkKamoku3
        '
        Me.chkKamoku3.AutoSize = True
        Me.chkKamoku3.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku3.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku3.Name = "chkKamoku3"
        Me.chkKamoku3.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku3.TabIndex = 46
        Me.chkKamoku3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku3.UseVisualStyleBackColor = False
        '
        'pnlKamokuS4
        '
        Me.pnlKamokuS4.BackColor = System.Drawing.Color.White
        Me.pnlKamokuS4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKamokuS4.Controls.Add(Me.chkKamoku4)
        Me.pnlKamokuS4.Location = New System.Drawing.Point(2, 91)
        Me.pnlKamokuS4.Name = "pnlKamokuS4"
        Me.pnlKamokuS4.Size = New System.Drawing.Size(84, 22)
        Me.pnlKamokuS4.TabIndex = 3
        '
        'chkKamoku4
        '
        Me.chkKamoku4.AutoSize = True
        Me.chkKamoku4.BackColor = System.Drawing.Color.Transparent
        Me.chkKamoku4.Location = New System.Drawing.Point(31, 2)
        Me.chkKamoku4.Name = "chkKamoku4"
        Me.chkKamoku4.Size = New System.Drawing.Size(15, 14)
        Me.chkKamoku4.TabIndex = 47
        Me.chkKamoku4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkKamoku4.UseVisualStyleBackColor = False
    End Sub

End Class

Partial Public Class F_Syuuan
    Inherits PRJ_Syuuan.F_SyuuanMain

    '  メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '  Windows フォーム デザイナーを使って変更できます。  
    '  コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        '
        'lblMoku
        '
        Me.lblMoku.Name = "lblMoku"
        Me.lblMoku.Size = New System.Drawing.Size(137, 24)
        Me.lblMoku.TabIndex = 638
        Me.lblMoku.Text = "月日(月)"
        Me.lblMoku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlSui
        '
        Me.PnlSui.BackColor = System.Drawing.Color.Lavender
        Me.PnlSui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSui.Controls.Add(Me.lblSuiDB)
        Me.PnlSui.Controls.Add(Me.chkSui)
        Me.PnlSui.Controls.Add(Me.lblSui)
        Me.PnlSui.Location = New System.Drawing.Point(288, 1)
        Me.PnlSui.Name = "PnlSui"
        Me.PnlSui.Size = New System.Drawing.Size(145, 25)
        Me.PnlSui.TabIndex = 641
        '
        'lblSuiDB
        '
        Me.lblSuiDB.AutoSize = True
        Me.lblSuiDB.BackColor = System.Drawing.Color.Transparent
        Me.lblSuiDB.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblSuiDB.Location = New System.Drawing.Point(3, 5)
        Me.lblSuiDB.Name = "lblSuiDB"
        Me.lblSuiDB.Size = New System.Drawing.Size(35, 14)
        Me.lblSuiDB.TabIndex = 642
        Me.lblSuiDB.Text = "水DB"
        Me.lblSuiDB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSuiDB.Visible = False
        '
        'chkSui
        '
        Me.chkSui.AutoSize = True
        Me.chkSui.Location = New System.Drawing.Point(123, 6)
        Me.chkSui.Name = "chkSui"
        Me.chkSui.Size = New System.Drawing.Size(15, 14)
        Me.chkSui.TabIndex = 639
        Me.chkSui.UseVisualStyleBackColor = True
        '
        'lblSui
        '
        Me.lblSui.BackColor = System.Drawing.Color.Transparent
        Me.lblSui.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblSui.Location = New System.Drawing.Point(3, 0)
        Me.lblSui.Name = "lblSui"
        Me.lblSui.Size = New System.Drawing.Size(137, 24)
        Me.lblSui.TabIndex = 638
        Me.lblSui.Text = "月日(月)"
        Me.lblSui.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlKa
        '
        Me.PnlKa.BackColor = System.Drawing.Color.Lavender
        Me.PnlKa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlKa.Controls.Add(Me.lblKaDB)
        Me.PnlKa.Controls.Add(Me.chkKa)
        Me.PnlKa.Controls.Add(Me.lblKa)
        Me.PnlKa.Location = New System.Drawing.Point(144, 1)
        Me.PnlKa.Name = "PnlKa"
        Me.PnlKa.Size = New System.Drawing.Size(145, 25)
        Me.PnlKa.TabIndex = 640
        '
        'lblKaDB
        '
        Me.lblKaDB.AutoSize = True
        Me.lblKaDB.BackColor = System.Drawing.Color.Transparent
        Me.lblKaDB.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblKaDB.Location = New System.Drawing.Point(6, 5)
        Me.lblKaDB.Name = "lblKaDB"
        Me.lblKaDB.Size = New System.Drawing.Size(35, 14)
        Me.lblKaDB.TabIndex = 641
        Me.lblKaDB.Text = "火DB"
        Me.lblKaDB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblKaDB.Visible = False
        '
        'chkKa
        '
        Me.chkKa.AutoSize = True
        Me.chkKa.Location = New System.Drawing.Point(123, 6)
        Me.chkKa.Name = "chkKa"
        Me.chkKa.Size = New System.Drawing.Size(15, 14)
        Me.chkKa.TabIndex = 639
        Me.chkKa.UseVisualStyleBackColor = True
        '
        'lblKa
        '
        Me.lblKa.BackColor = System.Drawing.Color.Transparent
        Me.lblKa.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblKa.Location = New System.Drawing.Point(3, 0)
        Me.lblKa.Name = "lblKa"
        Me.lblKa.Size = New System.Drawing.Size(137, 24)
        Me.lblKa.TabIndex = 638
        Me.lblKa.Text = "月日(月)"
        Me.lblKa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlGetu
        '
        Me.pnlGetu.BackColor = System.Drawing.Color.Lavender
        Me.pnlGetu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGetu.Controls.Add(Me.lblGetuDB)
        Me.pnlGetu.Controls.Add(Me.chkGetu)
        Me.pnlGetu.Controls.Add(Me.lblGetu)
        Me.pnlGetu.Location = New System.Drawing.Point(0, 1)
        Me.pnlGetu.Name = "pnlGetu"
        Me.pnlGetu.Size = New System.Drawing.Size(145, 25)
        Me.pnlGetu.TabIndex = 637
        '
        'lblGetuDB
        '
        Me.lblGetuDB.AutoSize = True
        Me.lblGetuDB.BackColor = System.Drawing.Color.Transparent
        Me.lblGetuDB.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblGetuDB.Location = New System.Drawing.Point(3, 4)
        Me.lblGetuDB.Name = "lblGetuDB"
        Me.lblGetuDB.Size = New System.Drawing.Size(35, 14)
        Me.lblGetuDB.TabIndex = 640
        Me.lblGetuDB.Text = "月DB"
        Me.lblGetuDB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGetuDB.Visible = False
        '
        'chkGetu
        '
        Me.chkGetu.AutoSize = True
        Me.chkGetu.Location = New System.Drawing.Point(123, 6)
        Me.chkGetu.Name = "chkGetu"
        Me.chkGetu.Size = New System.Drawing.Size(15, 14)
        Me.chkGetu.TabIndex = 639
        Me.chkGetu.UseVisualStyleBackColor = True
        '
        'lblGetu
        '
        Me.lblGetu.BackColor = System.Drawing.Color.Transparent
        Me.lblGetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblGetu.Location = New System.Drawing.Point(4, 0)
        Me.lblGetu.Name = "lblGetu"
        Me.lblGetu.Size = New System.Drawing.Size(137, 24)
        Me.lblGetu.TabIndex = 638
        Me.lblGetu.Text = "月日(月)"
        Me.lblGetu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTime
        '
        Me.pnlTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlTime.AutoScroll = True
        Me.pnlTime.BackColor = System.Drawing.Color.Transparent
        Me.pnlTime.Controls.Add(Me.lblMemo)
        Me.pnlTime.Controls.Add(Me.lblEvent)
        Me.pnlTime.Controls.Add(Me.txtYobi)
        Me.pnlTime.Controls.Add(Me.lbl6)
        Me.pnlTime.Controls.Add(Me.lbl7)
        Me.pnlTime.Controls.Add(Me.lbl5)
        Me.pnlTime.Controls.Add(Me.lbl4)
        Me.pnlTime.Controls.Add(Me.lblMorning)
        Me.pnlTime.Controls.Add(Me.lbl3)
        Me.pnlTime.Controls.Add(Me.lbl1)
        Me.pnlTime.Controls.Add(Me.lbl2)
        Me.pnlTime.Location = New System.Drawing.Point(0, 25)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(93, 516)
        Me.pnlTime.TabIndex = 1512
        '
        'lblMemo
        '
        Me.lblMemo.BackColor = System.Drawing.Color.Lavender
        Me.lblMemo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo.Location = New System.Drawing.Point(1, 683)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.Size(52, 85)
        Me.lblMemo.TabIndex = 634
        Me.lblMemo.Text = "メモ"
        Me.lblMemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEvent
        '
        Me.lblEvent.BackColor = System.Drawing.Color.Lavender
        Me.lblEvent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvent.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEvent.Location = New System.Drawing.Point(1, -1)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(52, 35)
        Me.lblEvent.TabIndex = 632
        Me.lblEvent.Text = "行事"
        Me.lblEvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtYobi
        '
        Me.txtYobi.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtYobi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYobi.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtYobi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYobi.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtYobi.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtYobi.LengthAsByte = True
        Me.txtYobi.Location = New System.Drawing.Point(7, 605)
        Me.txtYobi.MaxLength = 12
        Me.txtYobi.MoveType = ComControl.ComEdit.遷移タイプ.Enter
        Me.txtYobi.Name = "txtYobi"
        Me.txtYobi.NoChangeBackColor = False
        Me.txtYobi.ScrollBarControl = False
        Me.txtYobi.ShowContextMenu = False
        Me.txtYobi.Size = New System.Drawing.Size(40, 74)
        Me.txtYobi.TabIndex = 1
        Me.txtYobi.TagSave = False
        Me.txtYobi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtYobi.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtYobi.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtYobi.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        Me.txtYobi.WordWrap = False
        Me.txtYobi.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Word
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.Lavender
        Me.lbl6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl6.Location = New System.Drawing.Point(1, 515)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(52, 85)
        Me.lbl6.TabIndex = 631
        Me.lbl6.Text = "６"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.Color.Lavender
        Me.lbl7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl7.Location = New System.Drawing.Point(1, 599)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(52, 85)
        Me.lbl7.TabIndex = 633
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.Lavender
        Me.lbl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl5.Location = New System.Drawing.Point(1, 431)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(52, 85)
        Me.lbl5.TabIndex = 630
        Me.lbl5.Text = "５"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.Lavender
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl4.Location = New System.Drawing.Point(1, 347)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(52, 85)
        Me.lbl4.TabIndex = 629
        Me.lbl4.Text = "４"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMorning
        '
        Me.lblMorning.BackColor = System.Drawing.Color.Lavender
        Me.lblMorning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMorning.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMorning.Location = New System.Drawing.Point(1, 33)
        Me.lblMorning.Name = "lblMorning"
        Me.lblMorning.Size = New System.Drawing.Size(52, 63)
        Me.lblMorning.TabIndex = 625
        Me.lblMorning.Text = "あさかつど"
        Me.lblMorning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.Color.Lavender
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl3.Location = New System.Drawing.Point(1, 263)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(52, 85)
        Me.lbl3.TabIndex = 628
        Me.lbl3.Text = "３"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.Lavender
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl1.Location = New System.Drawing.Point(1, 95)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(52, 85)
        Me.lbl1.TabIndex = 626
        Me.lbl1.Text = "１"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl2
        '
        Me.lbl2.BackColor = System.Drawing.Color.Lavender
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl2.Location = New System.Drawing.Point(1, 179)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(52, 85)
        Me.lbl2.TabIndex = 627
        Me.lbl2.Text = "２"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.lbl)
        Me.Panel3.Location = New System.Drawing.Point(0, -1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(56, 27)
        Me.Panel3.TabIndex = 1514
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Thistle
        Me.lbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl.Location = New System.Drawing.Point(1, 1)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(52, 25)
        Me.lbl.TabIndex = 10
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCat, Me.tsmCopy, Me.tsmPaste, Me.tsmClear, Me.Items1, Me.Items2, Me.Items3})
        Me.cmsMenu.Name = "cmsSyuuan"
        Me.cmsMenu.Size = New System.Drawing.Size(116, 158)
        '
        'tsmCat
        '
        Me.tsmCat.Name = "tsmCat"
        Me.tsmCat.Size = New System.Drawing.Size(115, 22)
        Me.tsmCat.Text = "切り取り"
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Size = New System.Drawing.Size(115, 22)
        Me.tsmCopy.Text = "コピー"
        '
        'tsmPaste
        '
        Me.tsmPaste.Name = "tsmPaste"
        Me.tsmPaste.Size = New System.Drawing.Size(115, 22)
        Me.tsmPaste.Text = "貼り付け"
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.Size = New System.Drawing.Size(115, 22)
        Me.tsmClear.Text = "クリア"
        '
        'Items1
        '
        Me.Items1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.Items1.Name = "Items1"
        Me.Items1.Size = New System.Drawing.Size(115, 22)
        Me.Items1.Text = "Item1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem3.Text = "ToolStripMenuItem3"
        '
        'Items2
        '
        Me.Items2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.Items2.Name = "Items2"
        Me.Items2.Size = New System.Drawing.Size(115, 22)
        Me.Items2.Text = "Item2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'Items3
        '
        Me.Items3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AaaToolStripMenuItem})
        Me.Items3.Name = "Items3"
        Me.Items3.Size = New System.Drawing.Size(115, 22)
        Me.Items3.Text = "Item3"
        '
        'AaaToolStripMenuItem
        '
        Me.AaaToolStripMenuItem.Name = "AaaToolStripMenuItem"
        Me.AaaToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        '
        'txtMorning
        '
        Me.txtMorning.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMorning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMorning.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtMorning.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMorning.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtMorning.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtMorning.LengthAsByte = True
        Me.txtMorning.Location = New System.Drawing.Point(29, 112)
        Me.txtMorning.MaxLength = 10
        Me.txtMorning.Name = "txtMorning"
        Me.txtMorning.NoChangeBackColor = False
        Me.txtMorning.ScrollBarControl = False
        Me.txtMorning.ShowContextMenu = False
        Me.txtMorning.Size = New System.Drawing.Size(134, 20)
        Me.txtMorning.TabIndex = 1523
        Me.txtMorning.TagSave = False
        Me.txtMorning.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtMorning.WordWrap = False
        Me.txtMorning.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Word
        '
        'chkMorning
        '
        Me.chkMorning.AutoSize = True
        Me.chkMorning.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMorning.Location = New System.Drawing.Point(29, 94)
        Me.chkMorning.Name = "chkMorning"
        Me.chkMorning.Size = New System.Drawing.Size(74, 19)
        Me.chkMorning.TabIndex = 1522
        Me.chkMorning.Text = "朝活動"
        Me.chkMorning.UseVisualStyleBackColor = True
        '
        'txtEvent
        '
        Me.txtEvent.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEvent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEvent.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtEvent.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEvent.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtEvent.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtEvent.LengthAsByte = True
        Me.txtEvent.Location = New System.Drawing.Point(29, 70)
        Me.txtEvent.MaxLength = 8
        Me.txtEvent.Name = "txtEvent"
        Me.txtEvent.NoChangeBackColor = False
        Me.txtEvent.ScrollBarControl = False
        Me.txtEvent.ShowContextMenu = False
        Me.txtEvent.Size = New System.Drawing.Size(134, 20)
        Me.txtEvent.TabIndex = 1520
        Me.txtEvent.TagSave = False
        Me.txtEvent.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtEvent.WordWrap = False
        Me.txtEvent.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Word
        '
        'chkEvent
        '
        Me.chkEvent.AutoSize = True
        Me.chkEvent.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkEvent.Location = New System.Drawing.Point(29, 52)
        Me.chkEvent.Name = "chkEvent"
        Me.chkEvent.Size = New System.Drawing.Size(58, 19)
        Me.chkEvent.TabIndex = 1519
        Me.chkEvent.Text = "行事"
        Me.chkEvent.UseVisualStyleBackColor = True
        '
        'btnJikanwariSet
        '
        Me.btnJikanwariSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJikanwariSet.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnJikanwariSet.BackColor = System.Drawing.Color.Transparent
        Me.btnJikanwariSet.ImageName = "B_時間割の読込"
        Me.btnJikanwariSet.Location = New System.Drawing.Point(14, 317)
        Me.btnJikanwariSet.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnJikanwariSet.Name = "btnJikanwariSet"
        Me.btnJikanwariSet.Size = New System.Drawing.Size(185, 33)
        Me.btnJikanwariSet.TabIndex = 1525
        '
        'btnEventPlan
        '
        Me.btnEventPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEventPlan.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnEventPlan.BackColor = System.Drawing.Color.Transparent
        Me.btnEventPlan.ImageName = "B_行事予定表_週案"
        Me.btnEventPlan.Location = New System.Drawing.Point(14, 403)
        Me.btnEventPlan.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnEventPlan.Name = "btnEventPlan"
        Me.btnEventPlan.Size = New System.Drawing.Size(185, 33)
        Me.btnEventPlan.TabIndex = 1527
        '
        'btnBeforeRefer
        '
        Me.btnBeforeRefer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBeforeRefer.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBeforeRefer.BackColor = System.Drawing.Color.Transparent
        Me.btnBeforeRefer.ImageName = "B_前週の参照"
        Me.btnBeforeRefer.Location = New System.Drawing.Point(14, 274)
        Me.btnBeforeRefer.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnBeforeRefer.Name = "btnBeforeRefer"
        Me.btnBeforeRefer.Size = New System.Drawing.Size(185, 33)
        Me.btnBeforeRefer.TabIndex = 1528
        '
        'btnMemo
        '
        Me.btnMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMemo.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnMemo.BackColor = System.Drawing.Color.Transparent
        Me.btnMemo.ImageName = "B_メモ"
        Me.btnMemo.Location = New System.Drawing.Point(14, 232)
        Me.btnMemo.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnMemo.Name = "btnMemo"
        Me.btnMemo.Size = New System.Drawing.Size(185, 33)
        Me.btnMemo.TabIndex = 1529
        '
        'btnSyuuanClear
        '
        Me.btnSyuuanClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSyuuanClear.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnSyuuanClear.BackColor = System.Drawing.Color.Transparent
        Me.btnSyuuanClear.ImageName = "クリア"
        Me.btnSyuuanClear.Location = New System.Drawing.Point(14, 2)
        Me.btnSyuuanClear.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnSyuuanClear.Name = "btnSyuuanClear"
        Me.btnSyuuanClear.Size = New System.Drawing.Size(185, 33)
        Me.btnSyuuanClear.TabIndex = 1530
        '
        'btnGakkiSet
        '
        Me.btnGakkiSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGakkiSet.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnGakkiSet.BackColor = System.Drawing.Color.Transparent
        Me.btnGakkiSet.ImageName = "B_学期の設定"
        Me.btnGakkiSet.Location = New System.Drawing.Point(14, 446)
        Me.btnGakkiSet.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnGakkiSet.Name = "btnGakkiSet"
        Me.btnGakkiSet.Size = New System.Drawing.Size(185, 33)
        Me.btnGakkiSet.TabIndex = 1531
        '
        'btnJikanwari
        '
        Me.btnJikanwari.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnJikanwari.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnJikanwari.BackColor = System.Drawing.Color.Transparent
        Me.btnJikanwari.ImageName = "B_時間割の設定"
        Me.btnJikanwari.Location = New System.Drawing.Point(14, 489)
        Me.btnJikanwari.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnJikanwari.Name = "btnJikanwari"
        Me.btnJikanwari.Size = New System.Drawing.Size(185, 33)
        Me.btnJikanwari.TabIndex = 1532
        '
        'btnTukiJisuu
        '
        Me.btnTukiJisuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTukiJisuu.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnTukiJisuu.BackColor = System.Drawing.Color.Transparent
        Me.btnTukiJisuu.ImageName = "B_標準時数の設定"
        Me.btnTukiJisuu.Location = New System.Drawing.Point(14, 532)
        Me.btnTukiJisuu.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnTukiJisuu.Name = "btnTukiJisuu"
        Me.btnTukiJisuu.Size = New System.Drawing.Size(185, 33)
        Me.btnTukiJisuu.TabIndex = 1533
        '
        'cmbWeek
        '
        Me.cmbWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeek.FirstBrank = False
        Me.cmbWeek.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWeek.FormattingEnabled = True
        Me.cmbWeek.IntegralHeight = False
        Me.cmbWeek.Location = New System.Drawing.Point(268, 74)
        Me.cmbWeek.Name = "cmbWeek"
        Me.cmbWeek.Size = New System.Drawing.Size(256, 24)
        Me.cmbWeek.TabIndex = 1892
        Me.cmbWeek.Value = ""
        '
        'btnPlanPaste
        '
        Me.btnPlanPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlanPaste.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnPlanPaste.BackColor = System.Drawing.Color.Transparent
        Me.btnPlanPaste.ImageName = "B_予定の貼付"
        Me.btnPlanPaste.Location = New System.Drawing.Point(14, 360)
        Me.btnPlanPaste.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnPlanPaste.Name = "btnPlanPaste"
        Me.btnPlanPaste.Size = New System.Drawing.Size(185, 33)
        Me.btnPlanPaste.TabIndex = 1534
        '
        'btnBeforeWeek
        '
        Me.btnBeforeWeek.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnBeforeWeek.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBeforeWeek.ImageName = "左"
        Me.btnBeforeWeek.Location = New System.Drawing.Point(221, 70)
        Me.btnBeforeWeek.Margin = New System.Windows.Forms.Padding(6)
        Me.btnBeforeWeek.Name = "btnBeforeWeek"
        Me.btnBeforeWeek.Size = New System.Drawing.Size(33, 33)
        Me.btnBeforeWeek.TabIndex = 1894
        '
        'btnNextWeek
        '
        Me.btnNextWeek.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnNextWeek.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNextWeek.ImageName = "右"
        Me.btnNextWeek.Location = New System.Drawing.Point(538, 70)
        Me.btnNextWeek.Margin = New System.Windows.Forms.Padding(6)
        Me.btnNextWeek.Name = "btnNextWeek"
        Me.btnNextWeek.Size = New System.Drawing.Size(33, 33)
        Me.btnNextWeek.TabIndex = 1893
        '
        'rdbResult
        '
        Me.rdbResult.AutoSize = True
        Me.rdbResult.BackColor = System.Drawing.Color.Transparent
        Me.rdbResult.ChaneForeColorOnChecked = True
        Me.rdbResult.CheckedBold = True
        Me.rdbResult.CheckedForeColor = System.Drawing.Color.Red
        Me.rdbResult.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbResult.Location = New System.Drawing.Point(107, 26)
        Me.rdbResult.Name = "rdbResult"
        Me.rdbResult.Size = New System.Drawing.Size(58, 20)
        Me.rdbResult.TabIndex = 1
        Me.rdbResult.TabStop = True
        Me.rdbResult.Text = "実施"
        Me.rdbResult.UseVisualStyleBackColor = False
        '
        'rdbPlan
        '
        Me.rdbPlan.AutoSize = True
        Me.rdbPlan.BackColor = System.Drawing.Color.Transparent
        Me.rdbPlan.ChaneForeColorOnChecked = True
        Me.rdbPlan.CheckedBold = True
        Me.rdbPlan.CheckedForeColor = System.Drawing.Color.Red
        Me.rdbPlan.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbPlan.Location = New System.Drawing.Point(29, 26)
        Me.rdbPlan.Name = "rdbPlan"
        Me.rdbPlan.Size = New System.Drawing.Size(58, 20)
        Me.rdbPlan.TabIndex = 0
        Me.rdbPlan.TabStop = True
        Me.rdbPlan.Text = "予定"
        Me.rdbPlan.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.txtEvent)
        Me.Panel2.Controls.Add(Me.txtMorning)
        Me.Panel2.Controls.Add(Me.chkMorning)
        Me.Panel2.Controls.Add(Me.chkEvent)
        Me.Panel2.Controls.Add(Me.rdbResult)
        Me.Panel2.Controls.Add(Me.rdbPlan)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(0, 42)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(212, 138)
        Me.Panel2.TabIndex = 1535
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 23)
        Me.Label1.TabIndex = 1524
        Me.Label1.Text = "表示の切替"
        '
        'cmbJido
        '
        Me.cmbJido.BackColor = System.Drawing.Color.Transparent
        Me.cmbJido.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbJido.BorderWidth = 2
        Me.cmbJido.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbJido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbJido.Location = New System.Drawing.Point(839, 12)
        Me.cmbJido.Margin = New System.Windows.Forms.Padding(6)
        Me.cmbJido.Name = "cmbJido"
        Me.cmbJido.Radius = 10
        Me.cmbJido.SelectedIndex = -1
        Me.cmbJido.SelectedItem = Nothing
        Me.cmbJido.Size = New System.Drawing.Size(142, 33)
        Me.cmbJido.TabIndex = 1895
        '
        'btnLoadClass
        '
        Me.btnLoadClass.BackColor = System.Drawing.Color.Transparent
        Me.btnLoadClass.Caption = "クラス全体週案読み込み"
        Me.btnLoadClass.CaptionOffsetY = 2
        Me.btnLoadClass.CaptionPosition = -1
        Me.btnLoadClass.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLoadClass.ForeColor = System.Drawing.Color.White
        Me.btnLoadClass.ImageName = "B_blue"
        Me.btnLoadClass.Location = New System.Drawing.Point(13, 325)
        Me.btnLoadClass.Margin = New System.Windows.Forms.Padding(6)
        Me.btnLoadClass.Name = "btnLoadClass"
        Me.btnLoadClass.Size = New System.Drawing.Size(185, 33)
        Me.btnLoadClass.TabIndex = 1536
        '
        'btnCallJisuu
        '
        Me.btnCallJisuu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCallJisuu.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnCallJisuu.BackColor = System.Drawing.Color.Transparent
        Me.btnCallJisuu.ImageName = "B_時数の表示"
        Me.btnCallJisuu.Location = New System.Drawing.Point(14, 190)
        Me.btnCallJisuu.Margin = New System.Windows.Forms.Padding(11, 12, 11, 12)
        Me.btnCallJisuu.Name = "btnCallJisuu"
        Me.btnCallJisuu.Size = New System.Drawing.Size(185, 33)
        Me.btnCallJisuu.TabIndex = 1526
        '
        'F_Syuuan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1148, 700)
        Me.Controls.Add(Me.cmbJido)
        Me.Controls.Add(Me.btnBeforeWeek)
        Me.Controls.Add(Me.btnNextWeek)
        Me.Controls.Add(Me.cmbWeek)
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.周案
        Me.IsSubDialog = True
        Me.MaximizeBox = True
        Me.MaximumSize = New System.Drawing.Size(0, 0)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.周案の作成
        Me.Name = "F_Syuuan"
        Me.Title = "週案の作成"
        Me.UNDOREDO使用 = True
        Me.UseMaximumButton = True
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.年間
        Me.学級コンボ種類 = ComControl.ComHimaFormB.学級種類.学校の全クラス
        Me.Controls.SetChildIndex(Me.pnlUndoRedo, 0)
        Me.Controls.SetChildIndex(Me.btnTenkey, 0)
        Me.Controls.SetChildIndex(Me.cmbClass, 0)
        Me.Controls.SetChildIndex(Me.pnlBase, 0)
        Me.Controls.SetChildIndex(Me.cmbWeek, 0)
        Me.Controls.SetChildIndex(Me.btnNextWeek, 0)
        Me.Controls.SetChildIndex(Me.btnBeforeWeek, 0)
        Me.Controls.SetChildIndex(Me.cmbJido, 0)
        Me.pnlRight.ResumeLayout(False)
        Me.pnlFill.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panScroll.ResumeLayout(False)
        Me.PnlSyuuan.ResumeLayout(False)
        CType(Me.lblOther, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNitiT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNitiT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNitiT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNitiT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDoT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDoT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDoT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDoT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKinT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKinT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKinT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKinT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMokuT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMokuT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMokuT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbMokuT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSuiT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSuiT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSuiT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbSuiT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKaT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKaT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKaT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKaT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGetuT7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGetuT7_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGetuT7_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbGetuT7_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNitiT6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNitiT6_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNitiT6_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNitiT6_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDoT6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDoT6_3, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class

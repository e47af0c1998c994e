Partial Class F_SyuuanPrint2021
    Inherits ComControl.ComHimaSubFormA

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Me.cmbMonth6.TabIndex = 3
        Me.cmbMonth6.Value = ""
        '
        'cmbMonth4
        '
        Me.cmbMonth4.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMonth4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth4.Enabled = False
        Me.cmbMonth4.FirstBrank = False
        Me.cmbMonth4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonth4.FormattingEnabled = True
        Me.cmbMonth4.ItemHeight = 18
        Me.cmbMonth4.Location = New System.Drawing.Point(212, 147)
        Me.cmbMonth4.Name = "cmbMonth4"
        Me.cmbMonth4.SelectedValue = 0
        Me.cmbMonth4.Size = New System.Drawing.Size(87, 24)
        Me.cmbMonth4.TabIndex = 3
        Me.cmbMonth4.Value = ""
        '
        'rdbNenkan
        '
        Me.rdbNenkan.AutoSize = True
        Me.rdbNenkan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbNenkan.ForeColor = System.Drawing.Color.Black
        Me.rdbNenkan.Location = New System.Drawing.Point(27, 87)
        Me.rdbNenkan.Name = "rdbNenkan"
        Me.rdbNenkan.Size = New System.Drawing.Size(53, 17)
        Me.rdbNenkan.TabIndex = 5
        Me.rdbNenkan.Text = "年間"
        Me.rdbNenkan.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(335, 123)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 13)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "～"
        '
        'rdbHansei
        '
        Me.rdbHansei.AutoSize = True
        Me.rdbHansei.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbHansei.ForeColor = System.Drawing.Color.Black
        Me.rdbHansei.Location = New System.Drawing.Point(27, 214)
        Me.rdbHansei.Name = "rdbHansei"
        Me.rdbHansei.Size = New System.Drawing.Size(151, 17)
        Me.rdbHansei.TabIndex = 6
        Me.rdbHansei.Text = "反省録（沖縄県版）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rdbHansei.UseVisualStyleBackColor = True
        Me.rdbHansei.使用可否連携１ = Me.cmbGaki
        '
        'rdbTangen2
        '
        Me.rdbTangen2.AutoSize = True
        Me.rdbTangen2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTangen2.ForeColor = System.Drawing.Color.Black
        Me.rdbTangen2.Location = New System.Drawing.Point(27, 182)
        Me.rdbTangen2.Name = "rdbTangen2"
        Me.rdbTangen2.Size = New System.Drawing.Size(179, 17)
        Me.rdbTangen2.TabIndex = 6
        Me.rdbTangen2.Text = "月別単元配当表（縦月）"
        Me.rdbTangen2.UseVisualStyleBackColor = True
        Me.rdbTangen2.使用可否連携１ = Me.cmbMonth6
        Me.rdbTangen2.使用可否連携２ = Me.cmbMonth7
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(305, 185)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(21, 13)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "～"
        '
        'rdbTangen1
        '
        Me.rdbTangen1.AutoSize = True
        Me.rdbTangen1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbTangen1.ForeColor = System.Drawing.Color.Black
        Me.rdbTangen1.Location = New System.Drawing.Point(27, 151)
        Me.rdbTangen1.Name = "rdbTangen1"
        Me.rdbTangen1.Size = New System.Drawing.Size(179, 17)
        Me.rdbTangen1.TabIndex = 6
        Me.rdbTangen1.Text = "月別単元配当表（横月）"
        Me.rdbTangen1.UseVisualStyleBackColor = True
        Me.rdbTangen1.使用可否連携１ = Me.cmbMonth4
        Me.rdbTangen1.使用可否連携２ = Me.cmbMonth5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(305, 153)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 13)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "～"
        '
        'rdbWeek
        '
        Me.rdbWeek.AutoSize = True
        Me.rdbWeek.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbWeek.ForeColor = System.Drawing.Color.Black
        Me.rdbWeek.Location = New System.Drawing.Point(27, 119)
        Me.rdbWeek.Name = "rdbWeek"
        Me.rdbWeek.Size = New System.Drawing.Size(95, 17)
        Me.rdbWeek.TabIndex = 6
        Me.rdbWeek.Text = "週範囲指定"
        Me.rdbWeek.UseVisualStyleBackColor = True
        Me.rdbWeek.使用可否連携１ = Me.cmbFrom3
        Me.rdbWeek.使用可否連携２ = Me.cmbTo3
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(217, 61)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(21, 13)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "～"
        '
        'tpgTuusin
        '
        Me.tpgTuusin.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.tpgTuusin.Controls.Add(Me.grpTangen)
        Me.tpgTuusin.Controls.Add(Me.GroupBox3)
        Me.tpgTuusin.Controls.Add(Me.GroupBox1)
        Me.tpgTuusin.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tpgTuusin.ForeColor = System.Drawing.Color.White
        Me.tpgTuusin.Location = New System.Drawing.Point(4, 40)
        Me.tpgTuusin.Name = "tpgTuusin"
        Me.tpgTuusin.Size = New System.Drawing.Size(1174, 535)
        Me.tpgTuusin.TabIndex = 3
        Me.tpgTuusin.Text = "学級通信/校務支援システム用データ出力"
        '
        'grpTangen
        '
        Me.grpTangen.Controls.Add(Me.sprKamoku)
        Me.grpTangen.Controls.Add(Me.sprTangen)
        Me.grpTangen.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpTangen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grpTangen.Location = New System.Drawing.Point(486, 6)
        Me.grpTangen.Name = "grpTangen"
        Me.grpTangen.Size = New System.Drawing.Size(680, 467)
        Me.grpTangen.TabIndex = 43
        Me.grpTangen.TabStop = False
        Me.grpTangen.Text = "出力単元の選択"
        '
        'sprKamoku
        '
        Me.sprKamoku.AccessibleDescription = ""
        Me.sprKamoku.CellModified = False
        Me.sprKamoku.ClipboardPasteFlg = True
        Me.sprKamoku.EditCell = Nothing
        Me.sprKamoku.EnterMove = True
        Me.sprKamoku.ExcelPaste = False
        Me.sprKamoku.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.無し
        Me.sprKamoku.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.無し
        Me.sprKamoku.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprKamoku.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKamoku.HorizontalScrollBar.Name = ""
        Me.sprKamoku.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprKamoku.HorizontalScrollBar.TabIndex = 0
        Me.sprKamoku.LastExecActionH = ComSpread.ComSpread.最終セルアクション.無し
        Me.sprKamoku.LastExecActionV = ComSpread.ComSpread.最終セルアクション.無し
        Me.sprKamoku.Location = New System.Drawing.Point(10, 19)
        Me.sprKamoku.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.sprKamoku.Name = "sprKamoku"
        Me.sprKamoku.P_CL = Nothing
        Me.sprKamoku.P_TANGEN = Nothing
        Me.sprKamoku.PairSpread = Nothing
        Me.sprKamoku.PasteFromExcel = False
        Me.sprKamoku.PasteNextSpread = Nothing
        Me.sprKamoku.ScrollBarControl = True
        Me.sprKamoku.SetContextMenu = True
        Me.sprKamoku.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKamoku_Sheet1})
        Me.sprKamoku.Size = New System.Drawing.Size(324, 438)
        Me.sprKamoku.SubjectWordWrapEndRow = Nothing
        Me.sprKamoku.SubjectWordWrapPairMoveRow = -1
        Me.sprKamoku.SubjectWordWrapStaRow = Nothing
        Me.sprKamoku.TabIndex = 20
        Me.sprKamoku.TangenWordWrapEndColumn = Nothing
        Me.sprKamoku.TangenWordWrapStaColumn = Nothing
        Me.sprKamoku.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKamoku.VerticalScrollBar.Name = ""
        Me.sprKamoku.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprKamoku.VerticalScrollBar.TabIndex = 1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprKamoku.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprKamoku.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'sprKamoku_Sheet1
        '
        Me.sprKamoku_Sheet1.Reset()
        Me.sprKamoku_Sheet1.SheetName = "Sheet1"
        '
        'sprTangen
        '
        Me.sprTangen.AccessibleDescription = ""
        Me.sprTangen.CellModified = False
        Me.sprTangen.ClipboardPasteFlg = True
        Me.sprTangen.EditCell = Nothing
        Me.sprTangen.EnterMove = True
        Me.sprTangen.ExcelPaste = False
        Me.sprTangen.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.無し
        Me.sprTangen.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.無し
        Me.sprTangen.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprTangen.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprTangen.HorizontalScrollBar.Name = ""
        Me.sprTangen.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprTangen.HorizontalScrollBar.TabIndex = 0
        Me.sprTangen.LastExecActionH = ComSpread.ComSpread.最終セルアクション.無し
        Me.sprTangen.LastExecActionV = ComSpread.ComSpread.最終セルアクション.無し
        Me.sprTangen.Location = New System.Drawing.Point(342, 18)
        Me.sprTangen.MoveCellAction = ComSpread.ComSpread.カーソル方向.Enter
        Me.sprTangen.Name = "sprTangen"
        Me.sprTangen.P_CL = Nothing
        Me.sprTangen.P_DIC = Nothing
        Me.sprTangen.P_KYOKA = Nothing
        Me.sprTangen.P_TCN = Nothing
        Me.sprTangen.PairSpread = Nothing
        Me.sprTangen.PasteFromExcel = False
        Me.sprTangen.PasteNextSpread = Nothing
        Me.sprTangen.ScrollBarControl = True
        Me.sprTangen.SetContextMenu = True
        Me.sprTangen.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprTangen_Sheet1})
        Me.sprTangen.Size = New System.Drawing.Size(328, 438)
        Me.sprTangen.SubjectWordWrapEndRow = Nothing
        Me.sprTangen.SubjectWordWrapPairMoveRow = -1
        Me.sprTangen.SubjectWordWrapStaRow = Nothing
        Me.sprTangen.TabIndex = 21
        Me.sprTangen.TangenWordWrapEndColumn = Nothing
        Me.sprTangen.TangenWordWrapStaColumn = Nothing
        Me.sprTangen.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprTangen.VerticalScrollBar.Name = ""
        Me.sprTangen.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprTangen.VerticalScrollBar.TabIndex = 1
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprTangen.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprTangen.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'sprTangen_Sheet1
        '
        Me.sprTangen_Sheet1.Reset()
        Me.sprTangen_Sheet1.SheetName = "Sheet1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pnlOption4)
        Me.GroupBox3.Controls.Add(Me.pnlOption1)
        Me.GroupBox3.Controls.Add(Me.pnlOption2)
        Me.GroupBox3.Controls.Add(Me.pnlOption3)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 204)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(474, 269)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "出力オプション"
        '
        'pnlOption4
        '
        Me.pnlOption4.Controls.Add(Me.Panel6)
        Me.pnlOption4.Controls.Add(Me.Panel2)
        Me.pnlOption4.Location = New System.Drawing.Point(28, 66)
        Me.pnlOption4.Name = "pnlOption4"
        Me.pnlOption4.Size = New System.Drawing.Size(425, 188)
        Me.pnlOption4.TabIndex = 20
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.cmbRenkeiWeek2)
        Me.Panel6.Controls.Add(Me.cmbRenkeiWeek1)
        Me.Panel6.Controls.Add(Me.cmbRenkeiGaki)
        Me.Panel6.Controls.Add(Me.rdbRenkeiRange3)
        Me.Panel6.Controls.Add(Me.rdbRenkeiRange2)
        Me.Panel6.Controls.Add(Me.rdbRenkeiRange1)
        Me.Panel6.Location = New System.Drawing.Point(0, 38)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(409, 125)
        Me.Panel6.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(126, 99)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "～"
        '
        'cmbRenkeiWeek2
        '
        Me.cmbRenkeiWeek2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbRenkeiWeek2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRenkeiWeek2.Enabled = False
        Me.cmbRenkeiWeek2.FirstBrank = False
        Me.cmbRenkeiWeek2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRenkeiWeek2.FormattingEnabled = True
        Me.cmbRenkeiWeek2.ItemHeight = 18
        Me.cmbRenkeiWeek2.Location = New System.Drawing.Point(151, 93)
        Me.cmbRenkeiWeek2.Name = "cmbRenkeiWeek2"
        Me.cmbRenkeiWeek2.P_CL = Nothing
        Me.cmbRenkeiWeek2.P_READONLY = False
        Me.cmbRenkeiWeek2.P_YJ = 0
        Me.cmbRenkeiWeek2.SelectedValue = Nothing
        Me.cmbRenkeiWeek2.Size = New System.Drawing.Size(209, 24)
        Me.cmbRenkeiWeek2.TabIndex = 2
        Me.cmbRenkeiWeek2.Value = ""
        '
        'cmbRenkeiWeek1
        '
        Me.cmbRenkeiWeek1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbRenkeiWeek1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRenkeiWeek1.Enabled = False
        Me.cmbRenkeiWeek1.FirstBrank = False
        Me.cmbRenkeiWeek1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRenkeiWeek1.FormattingEnabled = True
        Me.cmbRenkeiWeek1.ItemHeight = 18
        Me.cmbRenkeiWeek1.Location = New System.Drawing.Point(124, 63)
        Me.cmbRenkeiWeek1.Name = "cmbRenkeiWeek1"
        Me.cmbRenkeiWeek1.P_CL = Nothing
        Me.cmbRenkeiWeek1.P_READONLY = False
        Me.cmbRenkeiWeek1.P_YJ = 0
        Me.cmbRenkeiWeek1.SelectedValue = Nothing
        Me.cmbRenkeiWeek1.Size = New System.Drawing.Size(209, 24)
        Me.cmbRenkeiWeek1.TabIndex = 2
        Me.cmbRenkeiWeek1.Value = ""
        '
        'cmbRenkeiGaki
        '
        Me.cmbRenkeiGaki.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbRenkeiGaki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRenkeiGaki.Enabled = False
        Me.cmbRenkeiGaki.FirstBrank = False
        Me.cmbRenkeiGaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRenkeiGaki.FormattingEnabled = True
        Me.cmbRenkeiGaki.ItemHeight = 18
        Me.cmbRenkeiGaki.Location = New System.Drawing.Point(75, 32)
        Me.cmbRenkeiGaki.Name = "cmbRenkeiGaki"
        Me.cmbRenkeiGaki.SelectedGaki = 0
        Me.cmbRenkeiGaki.Size = New System.Drawing.Size(66, 24)
        Me.cmbRenkeiGaki.TabIndex = 1
        Me.cmbRenkeiGaki.Value = ""
        '
        'rdbRenkeiRange3
        '
        Me.rdbRenkeiRange3.AutoSize = True
        Me.rdbRenkeiRange3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbRenkeiRange3.ForeColor = System.Drawing.Color.Black
        Me.rdbRenkeiRange3.Location = New System.Drawing.Point(6, 65)
        Me.rdbRenkeiRange3.Name = "rdbRenkeiRange3"
        Me.rdbRenkeiRange3.Size = New System.Drawing.Size(109, 17)
        Me.rdbRenkeiRange3.TabIndex = 0
        Me.rdbRenkeiRange3.Text = "週の範囲指定"
        Me.rdbRenkeiRange3.UseVisualStyleBackColor = True
        Me.rdbRenkeiRange3.オンの値 = 2
        Me.rdbRenkeiRange3.使用可否連携１ = Me.cmbRenkeiWeek1
        Me.rdbRenkeiRange3.使用可否連携２ = Me.cmbRenkeiWeek2
        Me.rdbRenkeiRange3.格納場所 = "週案C4連携出力範囲"
        '
        'rdbRenkeiRange2
        '
        Me.rdbRenkeiRange2.AutoSize = True
        Me.rdbRenkeiRange2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbRenkeiRange2.ForeColor = System.Drawing.Color.Black
        Me.rdbRenkeiRange2.Location = New System.Drawing.Point(6, 35)
        Me.rdbRenkeiRange2.Name = "rdbRenkeiRange2"
        Me.rdbRenkeiRange2.Size = New System.Drawing.Size(53, 17)
        Me.rdbRenkeiRange2.TabIndex = 0
        Me.rdbRenkeiRange2.Text = "学期"
        Me.rdbRenkeiRange2.UseVisualStyleBackColor = True
        Me.rdbRenkeiRange2.オンの値 = 1
        Me.rdbRenkeiRange2.使用可否連携１ = Me.cmbRenkeiGaki
        Me.rdbRenkeiRange2.格納場所 = "週案C4連携出力範囲"
        '
        'rdbRenkeiRange1
        '
        Me.rdbRenkeiRange1.AutoSize = True
        Me.rdbRenkeiRange1.Checked = True
        Me.rdbRenkeiRange1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbRenkeiRange1.ForeColor = System.Drawing.Color.Black
        Me.rdbRenkeiRange1.Location = New System.Drawing.Point(6, 6)
        Me.rdbRenkeiRange1.Name = "rdbRenkeiRange1"
        Me.rdbRenkeiRange1.Size = New System.Drawing.Size(53, 17)
        Me.rdbRenkeiRange1.TabIndex = 0
        Me.rdbRenkeiRange1.TabStop = True
        Me.rdbRenkeiRange1.Text = "年間"
        Me.rdbRenkeiRange1.UseVisualStyleBackColor = True
        Me.rdbRenkeiRange1.格納場所 = "週案C4連携出力範囲"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdbC4J)
        Me.Panel2.Controls.Add(Me.rdbC4Y)
        Me.Panel2.Location = New System.Drawing.Point(1, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(316, 31)
        Me.Panel2.TabIndex = 0
        '
        'rdbC4J
        '
        Me.rdbC4J.AutoSize = True
        Me.rdbC4J.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbC4J.ForeColor = System.Drawing.Color.Black
        Me.rdbC4J.Location = New System.Drawing.Point(64, 6)
        Me.rdbC4J.Name = "rdbC4J"
        Me.rdbC4J.Size = New System.Drawing.Size(53, 17)
        Me.rdbC4J.TabIndex = 0
        Me.rdbC4J.TabStop = True
        Me.rdbC4J.Text = "実施"
        Me.rdbC4J.UseVisualStyleBackColor = True
        '
        'rdbC4Y
        '
        Me.rdbC4Y.AutoSize = True
        Me.rdbC4Y.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbC4Y.ForeColor = System.Drawing.Color.Black
        Me.rdbC4Y.Location = New System.Drawing.Point(6, 6)
        Me.rdbC4Y.Name = "rdbC4Y"
        Me.rdbC4Y.Size = New System.Drawing.Size(53, 17)
        Me.rdbC4Y.TabIndex = 0
        Me.rdbC4Y.TabStop = True
        Me.rdbC4Y.Text = "予定"
        Me.rdbC4Y.UseVisualStyleBackColor = True
        '
        'pnlOption1
        '
        Me.pnlOption1.Controls.Add(Me.txtTuTitle1)
        Me.pnlOption1.Controls.Add(Me.SyuuanCheckBox5)
        Me.pnlOption1.Controls.Add(Me.chkTuHoliday1)
        Me.pnlOption1.Controls.Add(Me.chkTuGyoji1)
        Me.pnlOption1.Controls.Add(Me.chkTuTitle1)
        Me.pnlOption1.Location = New System.Drawing.Point(19, 19)
        Me.pnlOption1.Name = "pnlOption1"
        Me.pnlOption1.Size = New System.Drawing.Size(273, 210)
        Me.pnlOption1.TabIndex = 19
        '
        'txtTuTitle1
        '
        Me.txtTuTitle1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTuTitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTuTitle1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtTuTitle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtTuTitle1.ForeColor = System.Drawing.Color.Black
        Me.txtTuTitle1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtTuTitle1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTuTitle1.Location = New System.Drawing.Point(117, 5)
        Me.txtTuTitle1.MaxLength = 20
        Me.txtTuTitle1.Name = "txtTuTitle1"
        Me.txtTuTitle1.NoChangeBackColor = False
        Me.txtTuTitle1.ScrollBarControl = True
        Me.txtTuTitle1.ShowContextMenu = False
        Me.txtTuTitle1.Size = New System.Drawing.Size(136, 24)
        Me.txtTuTitle1.TabIndex = 1
        Me.txtTuTitle1.TagSave = False
        Me.txtTuTitle1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtTuTitle1.WordWrap = False
        Me.txtTuTitle1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.txtTuTitle1.格納場所 = "通信タイトル内容１"
        '
        'SyuuanCheckBox5
        '
        Me.SyuuanCheckBox5.AutoSize = True
        Me.SyuuanCheckBox5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyuuanCheckBox5.ForeColor = System.Drawing.Color.Black
        Me.SyuuanCheckBox5.Location = New System.Drawing.Point(71, 69)
        Me.SyuuanCheckBox5.Name = "SyuuanCheckBox5"
        Me.SyuuanCheckBox5.Size = New System.Drawing.Size(54, 17)
        Me.SyuuanCheckBox5.TabIndex = 4
        Me.SyuuanCheckBox5.Text = "日曜"
        Me.SyuuanCheckBox5.UseVisualStyleBackColor = True
        Me.SyuuanCheckBox5.格納場所 = "通信日曜１"
        '
        'chkTuHoliday1
        '
        Me.chkTuHoliday1.AutoSize = True
        Me.chkTuHoliday1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuHoliday1.ForeColor = System.Drawing.Color.Black
        Me.chkTuHoliday1.Location = New System.Drawing.Point(6, 69)
        Me.chkTuHoliday1.Name = "chkTuHoliday1"
        Me.chkTuHoliday1.Size = New System.Drawing.Size(54, 17)
        Me.chkTuHoliday1.TabIndex = 3
        Me.chkTuHoliday1.Text = "土曜"
        Me.chkTuHoliday1.UseVisualStyleBackColor = True
        Me.chkTuHoliday1.格納場所 = "通信土曜１"
        '
        'chkTuGyoji1
        '
        Me.chkTuGyoji1.AutoSize = True
        Me.chkTuGyoji1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuGyoji1.ForeColor = System.Drawing.Color.Black
        Me.chkTuGyoji1.Location = New System.Drawing.Point(6, 39)
        Me.chkTuGyoji1.Name = "chkTuGyoji1"
        Me.chkTuGyoji1.Size = New System.Drawing.Size(54, 17)
        Me.chkTuGyoji1.TabIndex = 2
        Me.chkTuGyoji1.Text = "行事"
        Me.chkTuGyoji1.UseVisualStyleBackColor = True
        Me.chkTuGyoji1.格納場所 = "通信行事１"
        '
        'chkTuTitle1
        '
        Me.chkTuTitle1.AutoSize = True
        Me.chkTuTitle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuTitle1.ForeColor = System.Drawing.Color.Black
        Me.chkTuTitle1.Location = New System.Drawing.Point(6, 9)
        Me.chkTuTitle1.Name = "chkTuTitle1"
        Me.chkTuTitle1.Size = New System.Drawing.Size(82, 17)
        Me.chkTuTitle1.TabIndex = 0
        Me.chkTuTitle1.Text = "タイトル"
        Me.chkTuTitle1.UseVisualStyleBackColor = True
        Me.chkTuTitle1.格納場所 = "通信タイトル１"
        '
        'pnlOption2
        '
        Me.pnlOption2.Controls.Add(Me.cmbTuKugiri2)
        Me.pnlOption2.Controls.Add(Me.SyuuanEdit5)
        Me.pnlOption2.Controls.Add(Me.txtTuTitle2)
        Me.pnlOption2.Controls.Add(Me.chkTuAsa2)
        Me.pnlOption2.Controls.Add(Me.SyuuanCheckBox3)
        Me.pnlOption2.Controls.Add(Me.chkTuHoliday2)
        Me.pnlOption2.Controls.Add(Me.chkTuGyoji2)
        Me.pnlOption2.Controls.Add(Me.chkTuYobi2)
        Me.pnlOption2.Controls.Add(Me.chkTuKugiri2)
        Me.pnlOption2.Controls.Add(Me.chkTuGeko2)
        Me.pnlOption2.Controls.Add(Me.chkTuMotimono2)
        Me.pnlOption2.Controls.Add(Me.chkTuTitle2)
        Me.pnlOption2.Location = New System.Drawing.Point(70, 16)
        Me.pnlOption2.Name = "pnlOption2"
        Me.pnlOption2.Size = New System.Drawing.Size(273, 247)
        Me.pnlOption2.TabIndex = 19
        '
        'cmbTuKugiri2
        '
        Me.cmbTuKugiri2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTuKugiri2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuKugiri2.FirstBrank = False
        Me.cmbTuKugiri2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTuKugiri2.FormattingEnabled = True
        Me.cmbTuKugiri2.ItemHeight = 18
        Me.cmbTuKugiri2.Items.AddRange(New Object() {"改行", "空白", ","})
        Me.cmbTuKugiri2.Location = New System.Drawing.Point(117, 126)
        Me.cmbTuKugiri2.Name = "cmbTuKugiri2"
        Me.cmbTuKugiri2.Size = New System.Drawing.Size(121, 24)
        Me.cmbTuKugiri2.TabIndex = 7
        Me.cmbTuKugiri2.Value = ""
        Me.cmbTuKugiri2.格納場所 = "通信区切り記号２"
        '
        'SyuuanEdit5
        '
        Me.SyuuanEdit5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SyuuanEdit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SyuuanEdit5.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.SyuuanEdit5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.SyuuanEdit5.ForeColor = System.Drawing.Color.Black
        Me.SyuuanEdit5.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.SyuuanEdit5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.SyuuanEdit5.Location = New System.Drawing.Point(117, 155)
        Me.SyuuanEdit5.MaxLength = 20
        Me.SyuuanEdit5.Name = "SyuuanEdit5"
        Me.SyuuanEdit5.NoChangeBackColor = False
        Me.SyuuanEdit5.ScrollBarControl = True
        Me.SyuuanEdit5.ShowContextMenu = False
        Me.SyuuanEdit5.Size = New System.Drawing.Size(136, 24)
        Me.SyuuanEdit5.TabIndex = 9
        Me.SyuuanEdit5.TagSave = False
        Me.SyuuanEdit5.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.SyuuanEdit5.WordWrap = False
        Me.SyuuanEdit5.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.SyuuanEdit5.格納場所 = "通信持ち物内容２"
        '
        'txtTuTitle2
        '
        Me.txtTuTitle2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTuTitle2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTuTitle2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtTuTitle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtTuTitle2.ForeColor = System.Drawing.Color.Black
        Me.txtTuTitle2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtTuTitle2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtTuTitle2.Location = New System.Drawing.Point(117, 5)
        Me.txtTuTitle2.MaxLength = 20
        Me.txtTuTitle2.Name = "txtTuTitle2"
        Me.txtTuTitle2.NoChangeBackColor = False
        Me.txtTuTitle2.ScrollBarControl = True
        Me.txtTuTitle2.ShowContextMenu = False
        Me.txtTuTitle2.Size = New System.Drawing.Size(136, 24)
        Me.txtTuTitle2.TabIndex = 1
        Me.txtTuTitle2.TagSave = False
        Me.txtTuTitle2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtTuTitle2.WordWrap = False
        Me.txtTuTitle2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        Me.txtTuTitle2.格納場所 = "通信タイトル内容２"
        '
        'chkTuAsa2
        '
        Me.chkTuAsa2.AutoSize = True
        Me.chkTuAsa2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuAsa2.ForeColor = System.Drawing.Color.Black
        Me.chkTuAsa2.Location = New System.Drawing.Point(6, 99)
        Me.chkTuAsa2.Name = "chkTuAsa2"
        Me.chkTuAsa2.Size = New System.Drawing.Size(124, 17)
        Me.chkTuAsa2.TabIndex = 5
        Me.chkTuAsa2.Text = "朝学習／帯時間"
        Me.chkTuAsa2.UseVisualStyleBackColor = True
        Me.chkTuAsa2.格納場所 = "通信朝学習２"
        '
        'SyuuanCheckBox3
        '
        Me.SyuuanCheckBox3.AutoSize = True
        Me.SyuuanCheckBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyuuanCheckBox3.ForeColor = System.Drawing.Color.Black
        Me.SyuuanCheckBox3.Location = New System.Drawing.Point(71, 69)
        Me.SyuuanCheckBox3.Name = "SyuuanCheckBox3"
        Me.SyuuanCheckBox3.Size = New System.Drawing.Size(54, 17)
        Me.SyuuanCheckBox3.TabIndex = 4
        Me.SyuuanCheckBox3.Text = "日曜"
        Me.SyuuanCheckBox3.UseVisualStyleBackColor = True
        Me.SyuuanCheckBox3.格納場所 = "通信日曜２"
        '
        'chkTuHoliday2
        '
        Me.chkTuHoliday2.AutoSize = True
        Me.chkTuHoliday2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuHoliday2.ForeColor = System.Drawing.Color.Black
        Me.chkTuHoliday2.Location = New System.Drawing.Point(6, 69)
        Me.chkTuHoliday2.Name = "chkTuHoliday2"
        Me.chkTuHoliday2.Size = New System.Drawing.Size(54, 17)
        Me.chkTuHoliday2.TabIndex = 3
        Me.chkTuHoliday2.Text = "土曜"
        Me.chkTuHoliday2.UseVisualStyleBackColor = True
        Me.chkTuHoliday2.格納場所 = "通信土曜２"
        '
        'chkTuGyoji2
        '
        Me.chkTuGyoji2.AutoSize = True
        Me.chkTuGyoji2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuGyoji2.ForeColor = System.Drawing.Color.Black
        Me.chkTuGyoji2.Location = New System.Drawing.Point(6, 39)
        Me.chkTuGyoji2.Name = "chkTuGyoji2"
        Me.chkTuGyoji2.Size = New System.Drawing.Size(54, 17)
        Me.chkTuGyoji2.TabIndex = 2
        Me.chkTuGyoji2.Text = "行事"
        Me.chkTuGyoji2.UseVisualStyleBackColor = True
        Me.chkTuGyoji2.格納場所 = "通信行事２"
        '
        'chkTuYobi2
        '
        Me.chkTuYobi2.AutoSize = True
        Me.chkTuYobi2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuYobi2.ForeColor = System.Drawing.Color.Black
        Me.chkTuYobi2.Location = New System.Drawing.Point(6, 219)
        Me.chkTuYobi2.Name = "chkTuYobi2"
        Me.chkTuYobi2.Size = New System.Drawing.Size(68, 17)
        Me.chkTuYobi2.TabIndex = 11
        Me.chkTuYobi2.Text = "予備欄"
        Me.chkTuYobi2.UseVisualStyleBackColor = True
        Me.chkTuYobi2.格納場所 = "通信予備欄２"
        '
        'chkTuKugiri2
        '
        Me.chkTuKugiri2.AutoSize = True
        Me.chkTuKugiri2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuKugiri2.ForeColor = System.Drawing.Color.Black
        Me.chkTuKugiri2.Location = New System.Drawing.Point(6, 129)
        Me.chkTuKugiri2.Name = "chkTuKugiri2"
        Me.chkTuKugiri2.Size = New System.Drawing.Size(110, 17)
        Me.chkTuKugiri2.TabIndex = 6
        Me.chkTuKugiri2.Text = "単元の区切り"
        Me.chkTuKugiri2.UseVisualStyleBackColor = True
        Me.chkTuKugiri2.格納場所 = "通信区切り２"
        '
        'chkTuGeko2
        '
        Me.chkTuGeko2.AutoSize = True
        Me.chkTuGeko2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuGeko2.ForeColor = System.Drawing.Color.Black
        Me.chkTuGeko2.Location = New System.Drawing.Point(6, 189)
        Me.chkTuGeko2.Name = "chkTuGeko2"
        Me.chkTuGeko2.Size = New System.Drawing.Size(82, 17)
        Me.chkTuGeko2.TabIndex = 10
        Me.chkTuGeko2.Text = "下校時間"
        Me.chkTuGeko2.UseVisualStyleBackColor = True
        Me.chkTuGeko2.格納場所 = "通信下校時間２"
        '
        'chkTuMotimono2
        '
        Me.chkTuMotimono2.AutoSize = True
        Me.chkTuMotimono2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuMotimono2.ForeColor = System.Drawing.Color.Black
        Me.chkTuMotimono2.Location = New System.Drawing.Point(6, 158)
        Me.chkTuMotimono2.Name = "chkTuMotimono2"
        Me.chkTuMotimono2.Size = New System.Drawing.Size(68, 17)
        Me.chkTuMotimono2.TabIndex = 8
        Me.chkTuMotimono2.Text = "持ち物"
        Me.chkTuMotimono2.UseVisualStyleBackColor = True
        Me.chkTuMotimono2.格納場所 = "通信持ち物２"
        '
        'chkTuTitle2
        '
        Me.chkTuTitle2.AutoSize = True
        Me.chkTuTitle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkTuTitle2.ForeColor = System.Drawing.Color.Black
        Me.chkTuTitle2.Location = New System.Drawing.Point(6, 9)
        Me.chkTuTitle2.Name = "chkTuTitle2"
        Me.chkTuTitle2.Size = New System.Drawing.Size(82, 17)
        Me.chkTuTitle2.TabIndex = 0
        Me.chkTuTitle2.Text = "タイトル"
        Me.chkTuTitle2.UseVisualStyleBackColor = True
        Me.chkTuTitle2.格納場所 = "通信タイトル２"
        '
        'pnlOption3
        '
        Me.pnlOption3.Controls.Add(Me.cmbTuKugiri3)
        Me.pnlOption3.Controls.Add(Me.SyuuanEdit6)
        Me.pnlOption3.Controls.Add(Me.txtTuTitle3)
        Me.pnlOption3.Controls.Add(Me.chkTuTitle3)
        Me.pnlOption3.Controls.Add(Me.chkTuMotimono3)
        Me.pnlOption3.Controls.Add(Me.chkTuKugiri3)
        Me.pnlOption3.Controls.Add(Me.chkTuYobi3)
        Me.pnlOption3.Location = New System.Drawing.Point(164, 16)
        Me.pnlOption3.Name = "pnlOption3"
        Me.pnlOption3.Size = New System.Drawing.Size(273, 227)
        Me.pnlOption3.TabIndex = 19
        '
        'cmbTuKugiri3
        '
        Me.cmbTuKugiri3.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbTuKugiri3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTuKugiri3.FirstBrank = False
        Me.cmbTuKugiri3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTuKugiri3.FormattingEnabled = True
        Me.cmbTuKugiri3.ItemHeight = 18
    End Sub

End Class

Partial Class F_SyuuanPrint
    Inherits ComControl.ComHimaSubForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SyuuanPrint))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtKumi = New ComControl.ComEdit()
        Me.txtTannin = New ComControl.ComEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbxPrint = New System.Windows.Forms.GroupBox()
        Me.rbtJisuuSyuuSitei = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbWeekTo = New ComControl.ComClassicComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbWeekFrom = New ComControl.ComClassicComboBox()
        Me.rbtAssignWeek = New System.Windows.Forms.RadioButton()
        Me.rbtDispWeek = New System.Windows.Forms.RadioButton()
        Me.cmbSiteiTo = New ComControl.ComClassicComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSiteiFrom = New ComControl.ComClassicComboBox()
        Me.rbtJisuuSitei = New System.Windows.Forms.RadioButton()
        Me.rbtJisuuTukibetu = New System.Windows.Forms.RadioButton()
        Me.cmbGetudo = New ComControl.ComClassicComboBox()
        Me.rbtJisuuGetudo = New System.Windows.Forms.RadioButton()
        Me.rbtSyuuan = New System.Windows.Forms.RadioButton()
        Me.gbxPrintNum = New System.Windows.Forms.GroupBox()
        Me.cmbPaperLayoutJisuuSyuusitei = New ComControl.ComClassicComboBox()
        Me.cmbPaperSizeJisuuSyuusitei = New ComControl.ComClassicComboBox()
        Me.cmbPaperLayoutJisuuTukisitei = New ComControl.ComClassicComboBox()
        Me.cmbPaperLayoutJisuuTukibetu = New ComControl.ComClassicComboBox()
        Me.cmbPaperLayoutJisuuGetudo = New ComControl.ComClassicComboBox()
        Me.cmbPaperSizeSyuuan = New ComControl.ComClassicComboBox()
        Me.cmbPaperSizeJisuuTukibetu = New ComControl.ComClassicComboBox()
        Me.cmbPaperSizeJisuuGetudo = New ComControl.ComClassicComboBox()
        Me.lblSubjectOver = New System.Windows.Forms.Label()
        Me.cmbPaperSizeJisuuTukisitei = New ComControl.ComClassicComboBox()
        Me.rbtPrintTwo = New System.Windows.Forms.RadioButton()
        Me.rbtPrintOne = New System.Windows.Forms.RadioButton()
        Me.lblPaperLayoutSyuuan = New System.Windows.Forms.Label()
        Me.lblPaperLayoutJisuuTukibetu = New System.Windows.Forms.Label()
        Me.lblPaperLayoutJisuuGetudo = New System.Windows.Forms.Label()
        Me.lblPaperLayoutJisuuTukisitei = New System.Windows.Forms.Label()
        Me.cmbPaperLayout = New ComControl.ComClassicComboBox()
        Me.gbxFontSize = New System.Windows.Forms.GroupBox()
        Me.cmbMemoSize = New ComControl.ComClassicComboBox()
        Me.cmbPlanSize = New ComControl.ComClassicComboBox()
        Me.lblMemoSize = New System.Windows.Forms.Label()
        Me.lblPlanSize = New System.Windows.Forms.Label()
        Me.gbxPrintSetting = New System.Windows.Forms.GroupBox()
        Me.gbxJisuuOutPut = New System.Windows.Forms.GroupBox()
        Me.rbtTassei = New System.Windows.Forms.RadioButton()
        Me.rbtZanJisuu = New System.Windows.Forms.RadioButton()
        Me.pnlHyouji = New System.Windows.Forms.Panel()
        Me.gbxMode = New System.Windows.Forms.GroupBox()
        Me.rbtHyoujun = New System.Windows.Forms.RadioButton()
        Me.rbtPlusMinus = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlSyuuan = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtKenin5 = New ComControl.ComEdit()
        Me.txtKenin4 = New ComControl.ComEdit()
        Me.txtKenin3 = New ComControl.ComEdit()
        Me.txtKenin2 = New ComControl.ComEdit()
        Me.txtKenin1 = New ComControl.ComEdit()
        Me.cmbKeninSu = New ComControl.ComClassicComboBox()
        Me.lblKenin5Arrow = New System.Windows.Forms.Label()
        Me.lblKenin5 = New System.Windows.Forms.Label()
        Me.lblKenin4Arrow = New System.Windows.Forms.Label()
        Me.lblKenin4 = New System.Windows.Forms.Label()
        Me.lblKenin3Arrow = New System.Windows.Forms.Label()
        Me.lblKenin3 = New System.Windows.Forms.Label()
        Me.lblKenin2Arrow = New System.Windows.Forms.Label()
        Me.lblKenin2 = New System.Windows.Forms.Label()
        Me.lblKenin1Arrow = New System.Windows.Forms.Label()
        Me.lblKenin1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkCheckModify = New ComControl.ComCheckBox()
        Me.chkKenin = New ComControl.ComCheckBox()
        Me.txtMemoTitle = New ComControl.ComEdit()
        Me.gbxKenin = New System.Windows.Forms.GroupBox()
        Me.chkKeninJisuu = New ComControl.ComCheckBox()
        Me.chkKeninSyuuan = New ComControl.ComCheckBox()
        Me.gbxMemo = New System.Windows.Forms.GroupBox()
        Me.rbtMemoJisuu = New System.Windows.Forms.RadioButton()
        Me.rbtMemoSyuuan = New System.Windows.Forms.RadioButton()
        Me.chkMemo = New ComControl.ComCheckBox()
        Me.chkYobi = New ComControl.ComCheckBox()
        Me.chkDoNichi = New ComControl.ComCheckBox()
        Me.chkMorning = New ComControl.ComCheckBox()
        Me.chkEvent = New ComControl.ComCheckBox()
        Me.txtJisuu = New ComControl.ComEdit()
        Me.txtSyuuan = New ComControl.ComEdit()
        Me.lblSyuuan = New System.Windows.Forms.Label()
        Me.lblJisuu = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New ComControl.ComHimaButton()
        Me.btnOk = New ComControl.ComHimaButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtKumi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTannin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxPrint.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbxPrintNum.SuspendLayout()
        Me.gbxFontSize.SuspendLayout()
        Me.gbxPrintSetting.SuspendLayout()
        Me.gbxJisuuOutPut.SuspendLayout()
        Me.pnlHyouji.SuspendLayout()
        Me.gbxMode.SuspendLayout()
        Me.pnlSyuuan.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.txtKenin5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKenin1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemoTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxKenin.SuspendLayout()
        Me.gbxMemo.SuspendLayout()
        CType(Me.txtJisuu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSyuuan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtKumi)
        Me.GroupBox1.Controls.Add(Me.txtTannin)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(Me.intRangeRowEvent, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, Me.intRangeRowSubject)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "先生名/組名"
        '
        'txtKumi
        '
        Me.txtKumi.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKumi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKumi.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKumi.Location = New System.Drawing.Point(376, 25)
        Me.txtKumi.MaxLength = Me.intRangeRowEvent
        Me.txtKumi.Name = "txtKumi"
        Me.txtKumi.NoChangeBackColor = False
        Me.txtKumi.ScrollBarControl = True
        Me.txtKumi.Size = New System.Drawing.Size(139, 21)
        Me.txtKumi.TabIndex = 1
        Me.txtKumi.TagSave = False
        Me.txtKumi.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        '
        'txtTannin
        '
        Me.txtTannin.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTannin.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTannin.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTannin.Location = New System.Drawing.Point(99, 25)
        Me.txtTannin.MaxLength = 15
        Me.txtTannin.Name = "txtTannin"
        Me.txtTannin.NoChangeBackColor = False
        Me.txtTannin.ScrollBarControl = True
        Me.txtTannin.Size = New System.Drawing.Size(186, 21)
        Me.txtTannin.TabIndex = 0
        Me.txtTannin.TagSave = False
        Me.txtTannin.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(307, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "【組名】"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(15, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "【先生名】"
        '
        'gbxPrint
        '
        Me.gbxPrint.Controls.Add(Me.rbtJisuuSyuuSitei)
        Me.gbxPrint.Controls.Add(Me.GroupBox2)
        Me.gbxPrint.Controls.Add(Me.cmbSiteiTo)
        Me.gbxPrint.Controls.Add(Me.Label1)
        Me.gbxPrint.Controls.Add(Me.cmbSiteiFrom)
        Me.gbxPrint.Controls.Add(Me.rbtJisuuSitei)
        Me.gbxPrint.Controls.Add(Me.rbtJisuuTukibetu)
        Me.gbxPrint.Controls.Add(Me.cmbGetudo)
        Me.gbxPrint.Controls.Add(Me.rbtJisuuGetudo)
        Me.gbxPrint.Controls.Add(Me.rbtSyuuan)
        Me.gbxPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPrint.Location = New System.Drawing.Point(Me.intRangeRowEvent, 67)
        Me.gbxPrint.Name = "gbxPrint"
        Me.gbxPrint.Size = New System.Drawing.Size(576, 209)
        Me.gbxPrint.TabIndex = 1
        Me.gbxPrint.TabStop = False
        Me.gbxPrint.Text = "シートの選択"
        '
        'rbtJisuuSyuuSitei
        '
        Me.rbtJisuuSyuuSitei.AutoSize = True
        Me.rbtJisuuSyuuSitei.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtJisuuSyuuSitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtJisuuSyuuSitei.ForeColor = System.Drawing.Color.Black
        Me.rbtJisuuSyuuSitei.Location = New System.Drawing.Point(413, Me.intSRangeMonToFriMemoColNum)
        Me.rbtJisuuSyuuSitei.Name = "rbtJisuuSyuuSitei"
        Me.rbtJisuuSyuuSitei.Size = New System.Drawing.Size(153, 19)
        Me.rbtJisuuSyuuSitei.TabIndex = 7
        Me.rbtJisuuSyuuSitei.TabStop = True
        Me.rbtJisuuSyuuSitei.Text = "時数表（週指定）"
        Me.rbtJisuuSyuuSitei.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbWeekTo)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmbWeekFrom)
        Me.GroupBox2.Controls.Add(Me.rbtAssignWeek)
        Me.GroupBox2.Controls.Add(Me.rbtDispWeek)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.GroupBox2.Location = New System.Drawing.Point(Me.intRangeRowDetail, 86)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(554, 113)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'cmbWeekTo
        '
        Me.cmbWeekTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeekTo.FirstBrank = False
        Me.cmbWeekTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWeekTo.IntegralHeight = False
        Me.cmbWeekTo.Location = New System.Drawing.Point(301, 79)
        Me.cmbWeekTo.Name = "cmbWeekTo"
        Me.cmbWeekTo.Size = New System.Drawing.Size(244, 21)
        Me.cmbWeekTo.TabIndex = 3
        Me.cmbWeekTo.Value = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(255, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 15)
        Me.Label5.TabIndex = 212
        Me.Label5.Text = "から"
        '
        'cmbWeekFrom
        '
        Me.cmbWeekFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeekFrom.FirstBrank = False
        Me.cmbWeekFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWeekFrom.IntegralHeight = False
        Me.cmbWeekFrom.Location = New System.Drawing.Point(7, 79)
        Me.cmbWeekFrom.Name = "cmbWeekFrom"
        Me.cmbWeekFrom.Size = New System.Drawing.Size(244, 21)
        Me.cmbWeekFrom.TabIndex = 2
        Me.cmbWeekFrom.Value = ""
        '
        'rbtAssignWeek
        '
        Me.rbtAssignWeek.AutoSize = True
        Me.rbtAssignWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtAssignWeek.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtAssignWeek.ForeColor = System.Drawing.Color.Black
        Me.rbtAssignWeek.Location = New System.Drawing.Point(19, 48)
        Me.rbtAssignWeek.Name = "rbtAssignWeek"
        Me.rbtAssignWeek.Size = New System.Drawing.Size(89, 19)
        Me.rbtAssignWeek.TabIndex = 1
        Me.rbtAssignWeek.TabStop = True
        Me.rbtAssignWeek.Text = "週の指定"
        Me.rbtAssignWeek.UseVisualStyleBackColor = True
        '
        'rbtDispWeek
        '
        Me.rbtDispWeek.AutoSize = True
        Me.rbtDispWeek.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtDispWeek.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtDispWeek.ForeColor = System.Drawing.Color.Black
        Me.rbtDispWeek.Location = New System.Drawing.Point(19, 16)
        Me.rbtDispWeek.Name = "rbtDispWeek"
        Me.rbtDispWeek.Size = New System.Drawing.Size(137, 19)
        Me.rbtDispWeek.TabIndex = 0
        Me.rbtDispWeek.TabStop = True
        Me.rbtDispWeek.Text = "現在表示中の週"
        Me.rbtDispWeek.UseVisualStyleBackColor = True
        '
        'cmbSiteiTo
        '
        Me.cmbSiteiTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteiTo.FirstBrank = False
        Me.cmbSiteiTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSiteiTo.IntegralHeight = False
        Me.cmbSiteiTo.Location = New System.Drawing.Point(327, Me.intSRangeMonToFriMemoColNum)
        Me.cmbSiteiTo.Name = "cmbSiteiTo"
        Me.cmbSiteiTo.Size = New System.Drawing.Size(69, 21)
        Me.cmbSiteiTo.TabIndex = 6
        Me.cmbSiteiTo.Value = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(293, Me.intSRangeMonToFriMemoColNum2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 15)
        Me.Label1.TabIndex = 207
        Me.Label1.Text = "～"
        '
        'cmbSiteiFrom
        '
        Me.cmbSiteiFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSiteiFrom.FirstBrank = False
        Me.cmbSiteiFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSiteiFrom.IntegralHeight = False
        Me.cmbSiteiFrom.Location = New System.Drawing.Point(216, Me.intSRangeMonToFriMemoColNum)
        Me.cmbSiteiFrom.Name = "cmbSiteiFrom"
        Me.cmbSiteiFrom.Size = New System.Drawing.Size(69, 21)
        Me.cmbSiteiFrom.TabIndex = 5
        Me.cmbSiteiFrom.Value = ""
        '
        'rbtJisuuSitei
        '
        Me.rbtJisuuSitei.AutoSize = True
        Me.rbtJisuuSitei.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtJisuuSitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtJisuuSitei.ForeColor = System.Drawing.Color.Black
        Me.rbtJisuuSitei.Location = New System.Drawing.Point(30, Me.intSRangeMonToFriMemoColNum)
        Me.rbtJisuuSitei.Name = "rbtJisuuSitei"
        Me.rbtJisuuSitei.Size = New System.Drawing.Size(153, 19)
        Me.rbtJisuuSitei.TabIndex = 4
        Me.rbtJisuuSitei.TabStop = True
        Me.rbtJisuuSitei.Text = "時数表（月指定）"
        Me.rbtJisuuSitei.UseVisualStyleBackColor = True
        '
        'rbtJisuuTukibetu
        '
        Me.rbtJisuuTukibetu.AutoSize = True
        Me.rbtJisuuTukibetu.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtJisuuTukibetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtJisuuTukibetu.ForeColor = System.Drawing.Color.Black
        Me.rbtJisuuTukibetu.Location = New System.Drawing.Point(352, 26)
        Me.rbtJisuuTukibetu.Name = "rbtJisuuTukibetu"
        Me.rbtJisuuTukibetu.Size = New System.Drawing.Size(185, 19)
        Me.rbtJisuuTukibetu.TabIndex = 3
        Me.rbtJisuuTukibetu.TabStop = True
        Me.rbtJisuuTukibetu.Text = "時数表(月別・学期別)"
        Me.rbtJisuuTukibetu.UseVisualStyleBackColor = True
        '
        'cmbGetudo
        '
        Me.cmbGetudo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGetudo.FirstBrank = False
        Me.cmbGetudo.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbGetudo.IntegralHeight = False
        Me.cmbGetudo.Location = New System.Drawing.Point(255, 26)
        Me.cmbGetudo.Name = "cmbGetudo"
        Me.cmbGetudo.Size = New System.Drawing.Size(69, 21)
        Me.cmbGetudo.TabIndex = 2
        Me.cmbGetudo.Value = ""
        '
        'rbtJisuuGetudo
        '
        Me.rbtJisuuGetudo.AutoSize = True
        Me.rbtJisuuGetudo.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtJisuuGetudo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtJisuuGetudo.ForeColor = System.Drawing.Color.Black
        Me.rbtJisuuGetudo.Location = New System.Drawing.Point(115, 26)
        Me.rbtJisuuGetudo.Name = "rbtJisuuGetudo"
        Me.rbtJisuuGetudo.Size = New System.Drawing.Size(121, 19)
        Me.rbtJisuuGetudo.TabIndex = 1
        Me.rbtJisuuGetudo.TabStop = True
        Me.rbtJisuuGetudo.Text = "時数表(月度)"
        Me.rbtJisuuGetudo.UseVisualStyleBackColor = True
        '
        'rbtSyuuan
        '
        Me.rbtSyuuan.AutoSize = True
        Me.rbtSyuuan.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtSyuuan.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtSyuuan.ForeColor = System.Drawing.Color.Black
        Me.rbtSyuuan.Location = New System.Drawing.Point(30, 26)
        Me.rbtSyuuan.Name = "rbtSyuuan"
        Me.rbtSyuuan.Size = New System.Drawing.Size(Me.intTRangeMaxY, 19)
        Me.rbtSyuuan.TabIndex = 0
        Me.rbtSyuuan.TabStop = True
        Me.rbtSyuuan.Text = "週案"
        Me.rbtSyuuan.UseVisualStyleBackColor = True
        '
        'gbxPrintNum
        '
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperLayoutJisuuSyuusitei)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperSizeJisuuSyuusitei)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperLayoutJisuuTukisitei)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperLayoutJisuuTukibetu)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperLayoutJisuuGetudo)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperSizeSyuuan)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperSizeJisuuTukibetu)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperSizeJisuuGetudo)
        Me.gbxPrintNum.Controls.Add(Me.lblSubjectOver)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperSizeJisuuTukisitei)
        Me.gbxPrintNum.Controls.Add(Me.rbtPrintTwo)
        Me.gbxPrintNum.Controls.Add(Me.rbtPrintOne)
        Me.gbxPrintNum.Controls.Add(Me.lblPaperLayoutSyuuan)
        Me.gbxPrintNum.Controls.Add(Me.lblPaperLayoutJisuuTukibetu)
        Me.gbxPrintNum.Controls.Add(Me.lblPaperLayoutJisuuGetudo)
        Me.gbxPrintNum.Controls.Add(Me.lblPaperLayoutJisuuTukisitei)
        Me.gbxPrintNum.Controls.Add(Me.cmbPaperLayout)
        Me.gbxPrintNum.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold)
        Me.gbxPrintNum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPrintNum.Location = New System.Drawing.Point(Me.intRangeRowEvent, 282)
        Me.gbxPrintNum.Name = "gbxPrintNum"
        Me.gbxPrintNum.Size = New System.Drawing.Size(576, 113)
        Me.gbxPrintNum.TabIndex = 7
        Me.gbxPrintNum.TabStop = False
        Me.gbxPrintNum.Text = "用紙設定"
        '
        'cmbPaperLayoutJisuuSyuusitei
        '
        Me.cmbPaperLayoutJisuuSyuusitei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperLayoutJisuuSyuusitei.FirstBrank = False
        Me.cmbPaperLayoutJisuuSyuusitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperLayoutJisuuSyuusitei.IntegralHeight = False
        Me.cmbPaperLayoutJisuuSyuusitei.Location = New System.Drawing.Point(115, 81)
        Me.cmbPaperLayoutJisuuSyuusitei.Name = "cmbPaperLayoutJisuuSyuusitei"
        Me.cmbPaperLayoutJisuuSyuusitei.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperLayoutJisuuSyuusitei.TabIndex = 225
        Me.cmbPaperLayoutJisuuSyuusitei.Value = ""
        '
        'cmbPaperSizeJisuuSyuusitei
        '
        Me.cmbPaperSizeJisuuSyuusitei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSizeJisuuSyuusitei.FirstBrank = False
        Me.cmbPaperSizeJisuuSyuusitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSizeJisuuSyuusitei.IntegralHeight = False
        Me.cmbPaperSizeJisuuSyuusitei.Location = New System.Drawing.Point(30, 81)
        Me.cmbPaperSizeJisuuSyuusitei.Name = "cmbPaperSizeJisuuSyuusitei"
        Me.cmbPaperSizeJisuuSyuusitei.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperSizeJisuuSyuusitei.TabIndex = 224
        Me.cmbPaperSizeJisuuSyuusitei.Value = ""
        '
        'cmbPaperLayoutJisuuTukisitei
        '
        Me.cmbPaperLayoutJisuuTukisitei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperLayoutJisuuTukisitei.FirstBrank = False
        Me.cmbPaperLayoutJisuuTukisitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperLayoutJisuuTukisitei.IntegralHeight = False
        Me.cmbPaperLayoutJisuuTukisitei.Location = New System.Drawing.Point(115, 81)
        Me.cmbPaperLayoutJisuuTukisitei.Name = "cmbPaperLayoutJisuuTukisitei"
        Me.cmbPaperLayoutJisuuTukisitei.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperLayoutJisuuTukisitei.TabIndex = 223
        Me.cmbPaperLayoutJisuuTukisitei.Value = ""
        '
        'cmbPaperLayoutJisuuTukibetu
        '
        Me.cmbPaperLayoutJisuuTukibetu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperLayoutJisuuTukibetu.FirstBrank = False
        Me.cmbPaperLayoutJisuuTukibetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperLayoutJisuuTukibetu.IntegralHeight = False
        Me.cmbPaperLayoutJisuuTukibetu.Location = New System.Drawing.Point(115, 81)
        Me.cmbPaperLayoutJisuuTukibetu.Name = "cmbPaperLayoutJisuuTukibetu"
        Me.cmbPaperLayoutJisuuTukibetu.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperLayoutJisuuTukibetu.TabIndex = 222
        Me.cmbPaperLayoutJisuuTukibetu.Value = ""
        '
        'cmbPaperLayoutJisuuGetudo
        '
        Me.cmbPaperLayoutJisuuGetudo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperLayoutJisuuGetudo.FirstBrank = False
        Me.cmbPaperLayoutJisuuGetudo.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperLayoutJisuuGetudo.IntegralHeight = False
        Me.cmbPaperLayoutJisuuGetudo.Location = New System.Drawing.Point(115, 81)
        Me.cmbPaperLayoutJisuuGetudo.Name = "cmbPaperLayoutJisuuGetudo"
        Me.cmbPaperLayoutJisuuGetudo.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperLayoutJisuuGetudo.TabIndex = 221
        Me.cmbPaperLayoutJisuuGetudo.Value = ""
        '
        'cmbPaperSizeSyuuan
        '
        Me.cmbPaperSizeSyuuan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSizeSyuuan.FirstBrank = False
        Me.cmbPaperSizeSyuuan.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSizeSyuuan.IntegralHeight = False
        Me.cmbPaperSizeSyuuan.Location = New System.Drawing.Point(30, 81)
        Me.cmbPaperSizeSyuuan.Name = "cmbPaperSizeSyuuan"
        Me.cmbPaperSizeSyuuan.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperSizeSyuuan.TabIndex = 217
        Me.cmbPaperSizeSyuuan.Value = ""
        '
        'cmbPaperSizeJisuuTukibetu
        '
        Me.cmbPaperSizeJisuuTukibetu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSizeJisuuTukibetu.FirstBrank = False
        Me.cmbPaperSizeJisuuTukibetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSizeJisuuTukibetu.IntegralHeight = False
        Me.cmbPaperSizeJisuuTukibetu.Location = New System.Drawing.Point(30, 81)
        Me.cmbPaperSizeJisuuTukibetu.Name = "cmbPaperSizeJisuuTukibetu"
        Me.cmbPaperSizeJisuuTukibetu.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperSizeJisuuTukibetu.TabIndex = 5
        Me.cmbPaperSizeJisuuTukibetu.Value = ""
        '
        'cmbPaperSizeJisuuGetudo
        '
        Me.cmbPaperSizeJisuuGetudo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSizeJisuuGetudo.FirstBrank = False
        Me.cmbPaperSizeJisuuGetudo.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSizeJisuuGetudo.IntegralHeight = False
        Me.cmbPaperSizeJisuuGetudo.Location = New System.Drawing.Point(30, 81)
        Me.cmbPaperSizeJisuuGetudo.Name = "cmbPaperSizeJisuuGetudo"
        Me.cmbPaperSizeJisuuGetudo.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperSizeJisuuGetudo.TabIndex = 4
        Me.cmbPaperSizeJisuuGetudo.Value = ""
        '
        'lblSubjectOver
        '
        Me.lblSubjectOver.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSubjectOver.ForeColor = System.Drawing.Color.Red
        Me.lblSubjectOver.Location = New System.Drawing.Point(204, 77)
        Me.lblSubjectOver.Name = "lblSubjectOver"
        Me.lblSubjectOver.Size = New System.Drawing.Size(365, 28)
        Me.lblSubjectOver.TabIndex = 8
        Me.lblSubjectOver.Text = "科目の登録数が20を上回っている為、印刷できません。"
        Me.lblSubjectOver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPaperSizeJisuuTukisitei
        '
        Me.cmbPaperSizeJisuuTukisitei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperSizeJisuuTukisitei.FirstBrank = False
        Me.cmbPaperSizeJisuuTukisitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperSizeJisuuTukisitei.IntegralHeight = False
        Me.cmbPaperSizeJisuuTukisitei.Location = New System.Drawing.Point(30, 81)
        Me.cmbPaperSizeJisuuTukisitei.Name = "cmbPaperSizeJisuuTukisitei"
        Me.cmbPaperSizeJisuuTukisitei.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperSizeJisuuTukisitei.TabIndex = 3
        Me.cmbPaperSizeJisuuTukisitei.Value = ""
        '
        'rbtPrintTwo
        '
        Me.rbtPrintTwo.AutoSize = True
        Me.rbtPrintTwo.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtPrintTwo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPrintTwo.ForeColor = System.Drawing.Color.Black
        Me.rbtPrintTwo.Location = New System.Drawing.Point(30, Me.intTSRangeThreeGakkiRow)
        Me.rbtPrintTwo.Name = "rbtPrintTwo"
        Me.rbtPrintTwo.Size = New System.Drawing.Size(385, 19)
        Me.rbtPrintTwo.TabIndex = 2
        Me.rbtPrintTwo.TabStop = True
        Me.rbtPrintTwo.Text = "「授業案」と「時数表」を2枚に分けて印刷する。"
        Me.rbtPrintTwo.UseVisualStyleBackColor = True
        '
        'rbtPrintOne
        '
        Me.rbtPrintOne.AutoSize = True
        Me.rbtPrintOne.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtPrintOne.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPrintOne.ForeColor = System.Drawing.Color.Black
        Me.rbtPrintOne.Location = New System.Drawing.Point(30, 24)
        Me.rbtPrintOne.Name = "rbtPrintOne"
        Me.rbtPrintOne.Size = New System.Drawing.Size(401, 19)
        Me.rbtPrintOne.TabIndex = 1
        Me.rbtPrintOne.TabStop = True
        Me.rbtPrintOne.Text = "「授業案」と「時数表」を1枚にまとめて印刷する。"
        Me.rbtPrintOne.UseVisualStyleBackColor = True
        '
        'lblPaperLayoutSyuuan
        '
        Me.lblPaperLayoutSyuuan.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPaperLayoutSyuuan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaperLayoutSyuuan.Location = New System.Drawing.Point(115, 78)
        Me.lblPaperLayoutSyuuan.Name = "lblPaperLayoutSyuuan"
        Me.lblPaperLayoutSyuuan.Size = New System.Drawing.Size(Me.intJRangeRowMemo, 28)
        Me.lblPaperLayoutSyuuan.TabIndex = 220
        Me.lblPaperLayoutSyuuan.Text = "ヨコ"
        Me.lblPaperLayoutSyuuan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaperLayoutJisuuTukibetu
        '
        Me.lblPaperLayoutJisuuTukibetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPaperLayoutJisuuTukibetu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaperLayoutJisuuTukibetu.Location = New System.Drawing.Point(115, 78)
        Me.lblPaperLayoutJisuuTukibetu.Name = "lblPaperLayoutJisuuTukibetu"
        Me.lblPaperLayoutJisuuTukibetu.Size = New System.Drawing.Size(Me.intJRangeRowMemo, 28)
        Me.lblPaperLayoutJisuuTukibetu.TabIndex = 219
        Me.lblPaperLayoutJisuuTukibetu.Text = "ヨコ"
        Me.lblPaperLayoutJisuuTukibetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaperLayoutJisuuGetudo
        '
        Me.lblPaperLayoutJisuuGetudo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPaperLayoutJisuuGetudo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaperLayoutJisuuGetudo.Location = New System.Drawing.Point(115, 78)
        Me.lblPaperLayoutJisuuGetudo.Name = "lblPaperLayoutJisuuGetudo"
        Me.lblPaperLayoutJisuuGetudo.Size = New System.Drawing.Size(Me.intJRangeRowMemo, 28)
        Me.lblPaperLayoutJisuuGetudo.TabIndex = 218
        Me.lblPaperLayoutJisuuGetudo.Text = "ヨコ"
        Me.lblPaperLayoutJisuuGetudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaperLayoutJisuuTukisitei
        '
        Me.lblPaperLayoutJisuuTukisitei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPaperLayoutJisuuTukisitei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaperLayoutJisuuTukisitei.Location = New System.Drawing.Point(115, 78)
        Me.lblPaperLayoutJisuuTukisitei.Name = "lblPaperLayoutJisuuTukisitei"
        Me.lblPaperLayoutJisuuTukisitei.Size = New System.Drawing.Size(Me.intJRangeRowMemo, 28)
        Me.lblPaperLayoutJisuuTukisitei.TabIndex = 215
        Me.lblPaperLayoutJisuuTukisitei.Text = "ヨコ"
        Me.lblPaperLayoutJisuuTukisitei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPaperLayout
        '
        Me.cmbPaperLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaperLayout.FirstBrank = False
        Me.cmbPaperLayout.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPaperLayout.IntegralHeight = False
        Me.cmbPaperLayout.Location = New System.Drawing.Point(115, 81)
        Me.cmbPaperLayout.Name = "cmbPaperLayout"
        Me.cmbPaperLayout.Size = New System.Drawing.Size(69, 21)
        Me.cmbPaperLayout.TabIndex = 216
        Me.cmbPaperLayout.Value = ""
        '
        'gbxFontSize
        '
        Me.gbxFontSize.Controls.Add(Me.cmbMemoSize)
        Me.gbxFontSize.Controls.Add(Me.cmbPlanSize)
        Me.gbxFontSize.Controls.Add(Me.lblMemoSize)
        Me.gbxFontSize.Controls.Add(Me.lblPlanSize)
        Me.gbxFontSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxFontSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxFontSize.Location = New System.Drawing.Point(Me.intRangeRowEvent, 400)
        Me.gbxFontSize.Name = "gbxFontSize"
        Me.gbxFontSize.Size = New System.Drawing.Size(576, 81)
        Me.gbxFontSize.TabIndex = 8
        Me.gbxFontSize.TabStop = False
        Me.gbxFontSize.Text = "フォントサイズ"
        '
        'cmbMemoSize
        '
        Me.cmbMemoSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMemoSize.FirstBrank = False
        Me.cmbMemoSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMemoSize.IntegralHeight = False
        Me.cmbMemoSize.Location = New System.Drawing.Point(330, 27)
        Me.cmbMemoSize.Name = "cmbMemoSize"
        Me.cmbMemoSize.Size = New System.Drawing.Size(69, 21)
        Me.cmbMemoSize.TabIndex = 2
        Me.cmbMemoSize.Value = ""
        '
        'cmbPlanSize
        '
        Me.cmbPlanSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlanSize.FirstBrank = False
        Me.cmbPlanSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPlanSize.IntegralHeight = False
        Me.cmbPlanSize.Location = New System.Drawing.Point(101, 27)
        Me.cmbPlanSize.Name = "cmbPlanSize"
        Me.cmbPlanSize.Size = New System.Drawing.Size(69, 21)
        Me.cmbPlanSize.TabIndex = 1
        Me.cmbPlanSize.Value = ""
        '
        'lblMemoSize
        '
        Me.lblMemoSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemoSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMemoSize.Location = New System.Drawing.Point(271, 23)
        Me.lblMemoSize.Name = "lblMemoSize"
        Me.lblMemoSize.Size = New System.Drawing.Size(52, 28)
        Me.lblMemoSize.TabIndex = 0
        Me.lblMemoSize.Text = "メモ"
        Me.lblMemoSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlanSize
        '
        Me.lblPlanSize.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPlanSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlanSize.Location = New System.Drawing.Point(Me.intGRangeMaxY, 23)
        Me.lblPlanSize.Name = "lblPlanSize"
        Me.lblPlanSize.Size = New System.Drawing.Size(52, 28)
        Me.lblPlanSize.TabIndex = 0
        Me.lblPlanSize.Text = "週案"
        Me.lblPlanSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbxPrintSetting
        '
        Me.gbxPrintSetting.Controls.Add(Me.gbxJisuuOutPut)
        Me.gbxPrintSetting.Controls.Add(Me.pnlHyouji)
        Me.gbxPrintSetting.Controls.Add(Me.pnlSyuuan)
        Me.gbxPrintSetting.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxPrintSetting.ForeColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gbxPrintSetting.Location = New System.Drawing.Point(593, 8)
        Me.gbxPrintSetting.Name = "gbxPrintSetting"
        Me.gbxPrintSetting.Size = New System.Drawing.Size(523, 479)
        Me.gbxPrintSetting.TabIndex = 9
        Me.gbxPrintSetting.TabStop = False
        Me.gbxPrintSetting.Text = "印刷項目の選択"
        '
        'gbxJisuuOutPut
        '
        Me.gbxJisuuOutPut.Controls.Add(Me.rbtTassei)
        Me.gbxJisuuOutPut.Controls.Add(Me.rbtZanJisuu)
        Me.gbxJisuuOutPut.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxJisuuOutPut.Location = New System.Drawing.Point(101, 431)
        Me.gbxJisuuOutPut.Name = "gbxJisuuOutPut"
        Me.gbxJisuuOutPut.Size = New System.Drawing.Size(413, 42)
        Me.gbxJisuuOutPut.TabIndex = 216
        Me.gbxJisuuOutPut.TabStop = False
        '
        'rbtTassei
        '
        Me.rbtTassei.AutoSize = True
        Me.rbtTassei.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtTassei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtTassei.ForeColor = System.Drawing.Color.Black
        Me.rbtTassei.Location = New System.Drawing.Point(227, 15)
        Me.rbtTassei.Name = "rbtTassei"
        Me.rbtTassei.Size = New System.Drawing.Size(121, 19)
        Me.rbtTassei.TabIndex = 215
        Me.rbtTassei.TabStop = True
        Me.rbtTassei.Text = "達成率を表示"
        Me.rbtTassei.UseVisualStyleBackColor = True
        '
        'rbtZanJisuu
        '
        Me.rbtZanJisuu.AutoSize = True
        Me.rbtZanJisuu.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtZanJisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtZanJisuu.ForeColor = System.Drawing.Color.Black
        Me.rbtZanJisuu.Location = New System.Drawing.Point(33, 15)
        Me.rbtZanJisuu.Name = "rbtZanJisuu"
        Me.rbtZanJisuu.Size = New System.Drawing.Size(121, 19)
        Me.rbtZanJisuu.TabIndex = 210
        Me.rbtZanJisuu.TabStop = True
        Me.rbtZanJisuu.Text = "残時数を表示"
        Me.rbtZanJisuu.UseVisualStyleBackColor = True
        '
        'pnlHyouji
        '
        Me.pnlHyouji.Controls.Add(Me.gbxMode)
        Me.pnlHyouji.Controls.Add(Me.Label8)
        Me.pnlHyouji.Location = New System.Drawing.Point(1, 386)
        Me.pnlHyouji.Name = "pnlHyouji"
        Me.pnlHyouji.Size = New System.Drawing.Size(516, 48)
        Me.pnlHyouji.TabIndex = 33
        '
        'gbxMode
        '
        Me.gbxMode.Controls.Add(Me.rbtHyoujun)
        Me.gbxMode.Controls.Add(Me.rbtPlusMinus)
        Me.gbxMode.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxMode.Location = New System.Drawing.Point(100, 1)
        Me.gbxMode.Name = "gbxMode"
        Me.gbxMode.Size = New System.Drawing.Size(413, 42)
        Me.gbxMode.TabIndex = 25
        Me.gbxMode.TabStop = False
        '
        'rbtHyoujun
        '
        Me.rbtHyoujun.AutoSize = True
        Me.rbtHyoujun.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtHyoujun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtHyoujun.ForeColor = System.Drawing.Color.Black
        Me.rbtHyoujun.Location = New System.Drawing.Point(227, 15)
        Me.rbtHyoujun.Name = "rbtHyoujun"
        Me.rbtHyoujun.Size = New System.Drawing.Size(137, 19)
        Me.rbtHyoujun.TabIndex = 211
        Me.rbtHyoujun.TabStop = True
        Me.rbtHyoujun.Text = "標準時数を表示"
        Me.rbtHyoujun.UseVisualStyleBackColor = True
        '
        'rbtPlusMinus
        '
        Me.rbtPlusMinus.AutoSize = True
        Me.rbtPlusMinus.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtPlusMinus.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPlusMinus.ForeColor = System.Drawing.Color.Black
        Me.rbtPlusMinus.Location = New System.Drawing.Point(33, 15)
        Me.rbtPlusMinus.Name = "rbtPlusMinus"
        Me.rbtPlusMinus.Size = New System.Drawing.Size(105, 19)
        Me.rbtPlusMinus.TabIndex = 210
        Me.rbtPlusMinus.TabStop = True
        Me.rbtPlusMinus.Text = "＋－を表示"
        Me.rbtPlusMinus.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(2, Me.intTRangeGakkiRowNum)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 28)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "表示モード"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSyuuan
        '
        Me.pnlSyuuan.Controls.Add(Me.GroupBox3)
        Me.pnlSyuuan.Controls.Add(Me.chkCheckModify)
        Me.pnlSyuuan.Controls.Add(Me.chkKenin)
        Me.pnlSyuuan.Controls.Add(Me.txtMemoTitle)
        Me.pnlSyuuan.Controls.Add(Me.gbxKenin)
        Me.pnlSyuuan.Controls.Add(Me.gbxMemo)
        Me.pnlSyuuan.Controls.Add(Me.chkMemo)
        Me.pnlSyuuan.Controls.Add(Me.chkYobi)
        Me.pnlSyuuan.Controls.Add(Me.chkDoNichi)
        Me.pnlSyuuan.Controls.Add(Me.chkMorning)
        Me.pnlSyuuan.Controls.Add(Me.chkEvent)
        Me.pnlSyuuan.Controls.Add(Me.txtJisuu)
        Me.pnlSyuuan.Controls.Add(Me.txtSyuuan)
        Me.pnlSyuuan.Controls.Add(Me.lblSyuuan)
        Me.pnlSyuuan.Controls.Add(Me.lblJisuu)
        Me.pnlSyuuan.Location = New System.Drawing.Point(Me.intRangeRowEvent, 20)
        Me.pnlSyuuan.Name = "pnlSyuuan"
        Me.pnlSyuuan.Size = New System.Drawing.Size(510, 367)
        Me.pnlSyuuan.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtKenin5)
        Me.GroupBox3.Controls.Add(Me.txtKenin4)
        Me.GroupBox3.Controls.Add(Me.txtKenin3)
        Me.GroupBox3.Controls.Add(Me.txtKenin2)
        Me.GroupBox3.Controls.Add(Me.txtKenin1)
        Me.GroupBox3.Controls.Add(Me.cmbKeninSu)
        Me.GroupBox3.Controls.Add(Me.lblKenin5Arrow)
        Me.GroupBox3.Controls.Add(Me.lblKenin5)
        Me.GroupBox3.Controls.Add(Me.lblKenin4Arrow)
        Me.GroupBox3.Controls.Add(Me.lblKenin4)
        Me.GroupBox3.Controls.Add(Me.lblKenin3Arrow)
        Me.GroupBox3.Controls.Add(Me.lblKenin3)
        Me.GroupBox3.Controls.Add(Me.lblKenin2Arrow)
        Me.GroupBox3.Controls.Add(Me.lblKenin2)
        Me.GroupBox3.Controls.Add(Me.lblKenin1Arrow)
        Me.GroupBox3.Controls.Add(Me.lblKenin1)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(91, 120)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(413, 178)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "検印の設定"
        '
        'txtKenin5
        '
        Me.txtKenin5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenin5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKenin5.LengthAsByte = True
        Me.txtKenin5.Location = New System.Drawing.Point(276, 141)
        Me.txtKenin5.MaxLength = Me.intRangeRowEvent
        Me.txtKenin5.Name = "txtKenin5"
        Me.txtKenin5.NoChangeBackColor = False
        Me.txtKenin5.ScrollBarControl = True
        Me.txtKenin5.Size = New System.Drawing.Size(119, 28)
        Me.txtKenin5.TabIndex = 6
        Me.txtKenin5.TagSave = False
        '
        'txtKenin4
        '
        Me.txtKenin4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenin4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKenin4.LengthAsByte = True
        Me.txtKenin4.Location = New System.Drawing.Point(276, 109)
        Me.txtKenin4.MaxLength = Me.intRangeRowEvent
        Me.txtKenin4.Name = "txtKenin4"
        Me.txtKenin4.NoChangeBackColor = False
        Me.txtKenin4.ScrollBarControl = True
        Me.txtKenin4.Size = New System.Drawing.Size(119, 24)
        Me.txtKenin4.TabIndex = 5
        Me.txtKenin4.TagSave = False
        '
        'txtKenin3
        '
        Me.txtKenin3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenin3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKenin3.LengthAsByte = True
        Me.txtKenin3.Location = New System.Drawing.Point(276, 79)
        Me.txtKenin3.MaxLength = Me.intRangeRowEvent
        Me.txtKenin3.Name = "txtKenin3"
        Me.txtKenin3.NoChangeBackColor = False
        Me.txtKenin3.ScrollBarControl = True
        Me.txtKenin3.Size = New System.Drawing.Size(119, 24)
        Me.txtKenin3.TabIndex = 4
        Me.txtKenin3.TagSave = False
        '
        'txtKenin2
        '
        Me.txtKenin2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenin2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKenin2.LengthAsByte = True
        Me.txtKenin2.Location = New System.Drawing.Point(276, 49)
        Me.txtKenin2.MaxLength = Me.intRangeRowEvent
        Me.txtKenin2.Name = "txtKenin2"
        Me.txtKenin2.NoChangeBackColor = False
        Me.txtKenin2.ScrollBarControl = True
        Me.txtKenin2.Size = New System.Drawing.Size(119, 24)
        Me.txtKenin2.TabIndex = 3
        Me.txtKenin2.TagSave = False
        '
        'txtKenin1
        '
        Me.txtKenin1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKenin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKenin1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKenin1.LengthAsByte = True
        Me.txtKenin1.Location = New System.Drawing.Point(276, 18)
        Me.txtKenin1.MaxLength = Me.intRangeRowEvent
        Me.txtKenin1.Name = "txtKenin1"
        Me.txtKenin1.NoChangeBackColor = False
        Me.txtKenin1.ScrollBarControl = True
        Me.txtKenin1.Size = New System.Drawing.Size(119, 24)
        Me.txtKenin1.TabIndex = 2
        Me.txtKenin1.TagSave = False
        '
        'cmbKeninSu
        '
        Me.cmbKeninSu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKeninSu.FirstBrank = False
        Me.cmbKeninSu.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKeninSu.IntegralHeight = False
        Me.cmbKeninSu.Location = New System.Drawing.Point(93, 21)
        Me.cmbKeninSu.Name = "cmbKeninSu"
        Me.cmbKeninSu.Size = New System.Drawing.Size(Me.intRangeRowHyoujun, 21)
        Me.cmbKeninSu.TabIndex = 1
        Me.cmbKeninSu.Value = ""
        '
        'lblKenin5Arrow
        '
        Me.lblKenin5Arrow.AutoSize = True
        Me.lblKenin5Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin5Arrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin5Arrow.Location = New System.Drawing.Point(243, 145)
        Me.lblKenin5Arrow.Name = "lblKenin5Arrow"
        Me.lblKenin5Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin5Arrow.TabIndex = 88
        Me.lblKenin5Arrow.Text = "→"
        '
        'lblKenin5
        '
        Me.lblKenin5.AutoSize = True
        Me.lblKenin5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin5.Location = New System.Drawing.Point(163, 145)
        Me.lblKenin5.Name = "lblKenin5"
        Me.lblKenin5.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin5.TabIndex = 87
        Me.lblKenin5.Text = "・検印５"
        '
        'lblKenin4Arrow
        '
        Me.lblKenin4Arrow.AutoSize = True
        Me.lblKenin4Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin4Arrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin4Arrow.Location = New System.Drawing.Point(243, 114)
        Me.lblKenin4Arrow.Name = "lblKenin4Arrow"
        Me.lblKenin4Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin4Arrow.TabIndex = 85
        Me.lblKenin4Arrow.Text = "→"
        '
        'lblKenin4
        '
        Me.lblKenin4.AutoSize = True
        Me.lblKenin4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin4.Location = New System.Drawing.Point(163, 114)
        Me.lblKenin4.Name = "lblKenin4"
        Me.lblKenin4.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin4.TabIndex = 84
        Me.lblKenin4.Text = "・検印４"
        '
        'lblKenin3Arrow
        '
        Me.lblKenin3Arrow.AutoSize = True
        Me.lblKenin3Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin3Arrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin3Arrow.Location = New System.Drawing.Point(243, 83)
        Me.lblKenin3Arrow.Name = "lblKenin3Arrow"
        Me.lblKenin3Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin3Arrow.TabIndex = 82
        Me.lblKenin3Arrow.Text = "→"
        '
        'lblKenin3
        '
        Me.lblKenin3.AutoSize = True
        Me.lblKenin3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin3.Location = New System.Drawing.Point(163, 83)
        Me.lblKenin3.Name = "lblKenin3"
        Me.lblKenin3.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin3.TabIndex = 81
        Me.lblKenin3.Text = "・検印３"
        '
        'lblKenin2Arrow
        '
        Me.lblKenin2Arrow.AutoSize = True
        Me.lblKenin2Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin2Arrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin2Arrow.Location = New System.Drawing.Point(243, Me.intTSRangeThreeGakkiRow)
        Me.lblKenin2Arrow.Name = "lblKenin2Arrow"
        Me.lblKenin2Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin2Arrow.TabIndex = 80
        Me.lblKenin2Arrow.Text = "→"
        '
        'lblKenin2
        '
        Me.lblKenin2.AutoSize = True
        Me.lblKenin2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin2.Location = New System.Drawing.Point(163, Me.intTSRangeThreeGakkiRow)
        Me.lblKenin2.Name = "lblKenin2"
        Me.lblKenin2.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin2.TabIndex = 79
        Me.lblKenin2.Text = "・検印２"
        '
        'lblKenin1Arrow
        '
        Me.lblKenin1Arrow.AutoSize = True
        Me.lblKenin1Arrow.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin1Arrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin1Arrow.Location = New System.Drawing.Point(243, 23)
        Me.lblKenin1Arrow.Name = "lblKenin1Arrow"
        Me.lblKenin1Arrow.Size = New System.Drawing.Size(23, 15)
        Me.lblKenin1Arrow.TabIndex = 78
        Me.lblKenin1Arrow.Text = "→"
        '
        'lblKenin1
        '
        Me.lblKenin1.AutoSize = True
        Me.lblKenin1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKenin1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKenin1.Location = New System.Drawing.Point(163, 23)
        Me.lblKenin1.Name = "lblKenin1"
        Me.lblKenin1.Size = New System.Drawing.Size(71, 15)
        Me.lblKenin1.TabIndex = 77
        Me.lblKenin1.Text = "・検印１"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(18, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 15)
        Me.Label9.TabIndex = 75
        Me.Label9.Text = "■検印数"
        '
        'chkCheckModify
        '
        Me.chkCheckModify.AutoSize = True
        Me.chkCheckModify.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCheckModify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCheckModify.Location = New System.Drawing.Point(8, 345)
        Me.chkCheckModify.Name = "chkCheckModify"
        Me.chkCheckModify.Size = New System.Drawing.Size(378, 19)
        Me.chkCheckModify.TabIndex = 28
        Me.chkCheckModify.Text = "実施時に予定から変更になった時間を色分けする"
        Me.chkCheckModify.UseVisualStyleBackColor = True
        '
        'chkKenin
        '
        Me.chkKenin.AutoSize = True
        Me.chkKenin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKenin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKenin.Location = New System.Drawing.Point(8, 119)
        Me.chkKenin.Name = "chkKenin"
        Me.chkKenin.Size = New System.Drawing.Size(58, 19)
        Me.chkKenin.TabIndex = 28
        Me.chkKenin.Text = "検印"
        Me.chkKenin.UseVisualStyleBackColor = True
        '
        'txtMemoTitle
        '
        Me.txtMemoTitle.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMemoTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemoTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtMemoTitle.LengthAsByte = True
        Me.txtMemoTitle.Location = New System.Drawing.Point(71, 76)
        Me.txtMemoTitle.MaxLength = 20
        Me.txtMemoTitle.Name = "txtMemoTitle"
        Me.txtMemoTitle.NoChangeBackColor = False
        Me.txtMemoTitle.ScrollBarControl = True
        Me.txtMemoTitle.Size = New System.Drawing.Size(119, 24)
        Me.txtMemoTitle.TabIndex = 24
        Me.txtMemoTitle.TagSave = False
        '
        'gbxKenin
        '
        Me.gbxKenin.Controls.Add(Me.chkKeninJisuu)
        Me.gbxKenin.Controls.Add(Me.chkKeninSyuuan)
        Me.gbxKenin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxKenin.Location = New System.Drawing.Point(91, 300)
        Me.gbxKenin.Name = "gbxKenin"
        Me.gbxKenin.Size = New System.Drawing.Size(413, 42)
        Me.gbxKenin.TabIndex = 27
        Me.gbxKenin.TabStop = False
        '
        'chkKeninJisuu
        '
        Me.chkKeninJisuu.AutoSize = True
        Me.chkKeninJisuu.ForeColor = System.Drawing.Color.Black
        Me.chkKeninJisuu.Location = New System.Drawing.Point(227, 15)
        Me.chkKeninJisuu.Name = "chkKeninJisuu"
        Me.chkKeninJisuu.Size = New System.Drawing.Size(138, 19)
        Me.chkKeninJisuu.TabIndex = 29
        Me.chkKeninJisuu.Text = "「時数」に表示"
        Me.chkKeninJisuu.UseVisualStyleBackColor = True
        '
        'chkKeninSyuuan
        '
        Me.chkKeninSyuuan.AutoSize = True
        Me.chkKeninSyuuan.ForeColor = System.Drawing.Color.Black
        Me.chkKeninSyuuan.Location = New System.Drawing.Point(34, 15)
        Me.chkKeninSyuuan.Name = "chkKeninSyuuan"
        Me.chkKeninSyuuan.Size = New System.Drawing.Size(154, 19)
        Me.chkKeninSyuuan.TabIndex = 28
        Me.chkKeninSyuuan.Text = "「授業案」に表示"
        Me.chkKeninSyuuan.UseVisualStyleBackColor = True
        '
        'gbxMemo
        '
        Me.gbxMemo.Controls.Add(Me.rbtMemoJisuu)
        Me.gbxMemo.Controls.Add(Me.rbtMemoSyuuan)
        Me.gbxMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbxMemo.Location = New System.Drawing.Point(195, Me.intRangeRowHyoujun)
        Me.gbxMemo.Name = "gbxMemo"
        Me.gbxMemo.Size = New System.Drawing.Size(309, 42)
        Me.gbxMemo.TabIndex = 23
        Me.gbxMemo.TabStop = False
        '
        'rbtMemoJisuu
        '
        Me.rbtMemoJisuu.AutoSize = True
        Me.rbtMemoJisuu.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtMemoJisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtMemoJisuu.ForeColor = System.Drawing.Color.Black
        Me.rbtMemoJisuu.Location = New System.Drawing.Point(167, 15)
        Me.rbtMemoJisuu.Name = "rbtMemoJisuu"
        Me.rbtMemoJisuu.Size = New System.Drawing.Size(137, 19)
        Me.rbtMemoJisuu.TabIndex = 209
        Me.rbtMemoJisuu.TabStop = True
        Me.rbtMemoJisuu.Text = "「時数」に表示"
        Me.rbtMemoJisuu.UseVisualStyleBackColor = True
        '
        'rbtMemoSyuuan
        '
        Me.rbtMemoSyuuan.AutoSize = True
        Me.rbtMemoSyuuan.Cursor = System.Windows.Forms.Cursors.Default
        Me.rbtMemoSyuuan.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtMemoSyuuan.ForeColor = System.Drawing.Color.Black
        Me.rbtMemoSyuuan.Location = New System.Drawing.Point(Me.intTRangeGakkiRowNum, 15)
        Me.rbtMemoSyuuan.Name = "rbtMemoSyuuan"
        Me.rbtMemoSyuuan.Size = New System.Drawing.Size(153, 19)
        Me.rbtMemoSyuuan.TabIndex = 208
        Me.rbtMemoSyuuan.TabStop = True
        Me.rbtMemoSyuuan.Text = "「授業案」に表示"
        Me.rbtMemoSyuuan.UseVisualStyleBackColor = True
        '
        'chkMemo
        '
        Me.chkMemo.AutoSize = True
        Me.chkMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMemo.Location = New System.Drawing.Point(8, 80)
        Me.chkMemo.Name = "chkMemo"
        Me.chkMemo.Size = New System.Drawing.Size(58, 19)
        Me.chkMemo.TabIndex = 7
        Me.chkMemo.Text = "メモ"
        Me.chkMemo.UseVisualStyleBackColor = True
        '
        'chkYobi
        '
        Me.chkYobi.AutoSize = True
        Me.chkYobi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkYobi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkYobi.Location = New System.Drawing.Point(403, 43)
        Me.chkYobi.Name = "chkYobi"
        Me.chkYobi.Size = New System.Drawing.Size(90, 19)
        Me.chkYobi.TabIndex = 6
        Me.chkYobi.Text = "予備時間"
        Me.chkYobi.UseVisualStyleBackColor = True
        '
        'chkDoNichi
        '
        Me.chkDoNichi.AutoSize = True
        Me.chkDoNichi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDoNichi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDoNichi.Location = New System.Drawing.Point(282, 43)
        Me.chkDoNichi.Name = "chkDoNichi"
        Me.chkDoNichi.Size = New System.Drawing.Size(58, 19)
        Me.chkDoNichi.TabIndex = 5
        Me.chkDoNichi.Text = "土日"
        Me.chkDoNichi.UseVisualStyleBackColor = True
        '
        'chkMorning
        '
        Me.chkMorning.AutoSize = True
        Me.chkMorning.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkMorning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMorning.Location = New System.Drawing.Point(129, 43)
        Me.chkMorning.Name = "chkMorning"
        Me.chkMorning.Size = New System.Drawing.Size(90, 19)
        Me.chkMorning.TabIndex = 4
        Me.chkMorning.Text = "朝の時間"
        Me.chkMorning.UseVisualStyleBackColor = True
        '
        'chkEvent
        '
        Me.chkEvent.AutoSize = True
        Me.chkEvent.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkEvent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEvent.Location = New System.Drawing.Point(8, 43)
        Me.chkEvent.Name = "chkEvent"
        Me.chkEvent.Size = New System.Drawing.Size(58, 19)
        Me.chkEvent.TabIndex = 3
        Me.chkEvent.Text = "行事"
        Me.chkEvent.UseVisualStyleBackColor = True
        '
        'txtJisuu
        '
        Me.txtJisuu.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtJisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJisuu.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtJisuu.LengthAsByte = True
        Me.txtJisuu.Location = New System.Drawing.Point(303, 7)
        Me.txtJisuu.MaxLength = Me.intSSRangeMonthRowNum
        Me.txtJisuu.Name = "txtJisuu"
        Me.txtJisuu.NoChangeBackColor = False
        Me.txtJisuu.ScrollBarControl = True
        Me.txtJisuu.Size = New System.Drawing.Size(119, 24)
        Me.txtJisuu.TabIndex = 2
        Me.txtJisuu.TagSave = False
        '
        'txtSyuuan
        '
        Me.txtSyuuan.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSyuuan.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSyuuan.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSyuuan.LengthAsByte = True
        Me.txtSyuuan.Location = New System.Drawing.Point(71, 7)
        Me.txtSyuuan.MaxLength = Me.intSSRangeMonthRowNum
        Me.txtSyuuan.Name = "txtSyuuan"
        Me.txtSyuuan.NoChangeBackColor = False
        Me.txtSyuuan.ScrollBarControl = True
        Me.txtSyuuan.Size = New System.Drawing.Size(119, 24)
        Me.txtSyuuan.TabIndex = 1
        Me.txtSyuuan.TagSave = False
        '
        'lblSyuuan
        '
        Me.lblSyuuan.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyuuan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSyuuan.Location = New System.Drawing.Point(2, 3)
        Me.lblSyuuan.Name = "lblSyuuan"
        Me.lblSyuuan.Size = New System.Drawing.Size(83, 28)
        Me.lblSyuuan.TabIndex = 0
        Me.lblSyuuan.Text = "【週案】"
        Me.lblSyuuan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJisuu
        '
        Me.lblJisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJisuu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblJisuu.Location = New System.Drawing.Point(234, 4)
        Me.lblJisuu.Name = "lblJisuu"
        Me.lblJisuu.Size = New System.Drawing.Size(83, 28)
        Me.lblJisuu.TabIndex = 0
        Me.lblJisuu.Text = "【時数】"
        Me.lblJisuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.gbxPrintSetting)
        Me.Panel1.Controls.Add(Me.gbxPrint)
        Me.Panel1.Controls.Add(Me.gbxFontSize)
        Me.Panel1.Controls.Add(Me.gbxPrintNum)
        Me.Panel1.Location = New System.Drawing.Point(4, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1128, 487)
        Me.Panel1.TabIndex = Me.intRangeRowEvent
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.ImageName = "ポップアップキャンセル"
        Me.btnCancel.Location = New System.Drawing.Point(586, Me.intTRangeGakkiRowNum)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(229, 469, 229, 469)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(113, 33)
        Me.btnCancel.TabIndex = 397
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.ImageName = "ポップアップOK"
        Me.btnOk.Location = New System.Drawing.Point(434, Me.intTRangeGakkiRowNum)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(125, 225, 125, 225)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(113, 33)
        Me.btnOk.TabIndex = 396
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnOk)
        Me.Panel2.Location = New System.Drawing.Point(4, 531)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1128, Me.intTSRangeThreeGakkiRow)
        Me.Panel2.TabIndex = 398
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'F_SyuuanPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1136, 588)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "アイコン_Excel出力"
        Me.MaximumSize = New System.Drawing.Size(1142, 590)
        Me.Name = "F_SyuuanPrint"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "印刷の設定"
        Me.TitleString = "印刷の設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtKumi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTannin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxPrint.ResumeLayout(False)
        Me.gbxPrint.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbxPrintNum.ResumeLayout(False)
        Me.gbxPrintNum.PerformLayout()
        Me.gbxFontSize.ResumeLayout(False)
        Me.gbxPrintSetting.ResumeLayout(False)
        Me.gbxJisuuOutPut.ResumeLayout(False)
        Me.gbxJisuuOutPut.PerformLayout()
        Me.pnlHyouji.ResumeLayout(False)
        Me.gbxMode.ResumeLayout(False)
        Me.gbxMode.PerformLayout()
        Me.pnlSyuuan.ResumeLayout(False)
        Me.pnlSyuuan.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.txtKenin5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKenin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemoTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxKenin.ResumeLayout(False)
        Me.gbxKenin.PerformLayout()
        Me.gbxMemo.ResumeLayout(False)
        Me.gbxMemo.PerformLayout()
        CType(Me.txtJisuu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSyuuan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class

Partial Class F_Kamoku
    Inherits ComControl.ComHimaSubForm

    'メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblKamoku = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtKamoku1 = New ComControl.ComEdit
        Me.txtKamoku2 = New ComControl.ComEdit
        Me.txtKamoku3 = New ComControl.ComEdit
        Me.txtKamoku4 = New ComControl.ComEdit
        Me.txtKamoku5 = New ComControl.ComEdit
        Me.txtKamoku6 = New ComControl.ComEdit
        Me.txtKamoku7 = New ComControl.ComEdit
        Me.txtKamoku8 = New ComControl.ComEdit
        Me.txtKamoku9 = New ComControl.ComEdit
        Me.txtKamoku10 = New ComControl.ComEdit
        Me.txtKamoku11 = New ComControl.ComEdit
        Me.txtKamoku12 = New ComControl.ComEdit
        Me.txtKamoku13 = New ComControl.ComEdit
        Me.txtKamoku14 = New ComControl.ComEdit
        Me.txtKamoku15 = New ComControl.ComEdit
        Me.txtKamoku16 = New ComControl.ComEdit
        Me.txtKamoku17 = New ComControl.ComEdit
        Me.txtKamoku18 = New ComControl.ComEdit
        Me.txtKamoku19 = New ComControl.ComEdit
        Me.txtKamoku20 = New ComControl.ComEdit
        Me.txtKamoku21 = New ComControl.ComEdit
        Me.txtKamoku22 = New ComControl.ComEdit
        Me.txtKamoku23 = New ComControl.ComEdit
        Me.txtKamoku24 = New ComControl.ComEdit
        Me.txtKamoku25 = New ComControl.ComEdit
        Me.txtKamoku26 = New ComControl.ComEdit
        Me.txtKamoku27 = New ComControl.ComEdit
        Me.txtKamoku28 = New ComControl.ComEdit
        Me.txtKamoku29 = New ComControl.ComEdit
        Me.txtKamoku30 = New ComControl.ComEdit
        Me.lblSubject = New System.Windows.Forms.Label
        Me.chkKamoku1 = New ComControl.ComCheckBox
        Me.cmbKamoku1 = New ComControl.ComClassicComboBox
        Me.cmbKamoku2 = New ComControl.ComClassicComboBox
        Me.cmbKamoku4 = New ComControl.ComClassicComboBox
        Me.cmbKamoku3 = New ComControl.ComClassicComboBox
        Me.cmbKamoku5 = New ComControl.ComClassicComboBox
        Me.cmbKamoku6 = New ComControl.ComClassicComboBox
        Me.cmbKamoku7 = New ComControl.ComClassicComboBox
        Me.cmbKamoku8 = New ComControl.ComClassicComboBox
        Me.cmbKamoku9 = New ComControl.ComClassicComboBox
        Me.cmbKamoku10 = New ComControl.ComClassicComboBox
        Me.cmbKamoku11 = New ComControl.ComClassicComboBox
        Me.cmbKamoku12 = New ComControl.ComClassicComboBox
        Me.cmbKamoku13 = New ComControl.ComClassicComboBox
        Me.cmbKamoku14 = New ComControl.ComClassicComboBox
        Me.cmbKamoku15 = New ComControl.ComClassicComboBox
        Me.cmbKamoku16 = New ComControl.ComClassicComboBox
        Me.cmbKamoku17 = New ComControl.ComClassicComboBox
        Me.cmbKamoku18 = New ComControl.ComClassicComboBox
        Me.cmbKamoku19 = New ComControl.ComClassicComboBox
        Me.cmbKamoku20 = New ComControl.ComClassicComboBox
        Me.cmbKamoku21 = New ComControl.ComClassicComboBox
        Me.cmbKamoku22 = New ComControl.ComClassicComboBox
        Me.cmbKamoku23 = New ComControl.ComClassicComboBox
        Me.cmbKamoku24 = New ComControl.ComClassicComboBox
        Me.cmbKamoku25 = New ComControl.ComClassicComboBox
        Me.cmbKamoku26 = New ComControl.ComClassicComboBox
        Me.cmbKamoku27 = New ComControl.ComClassicComboBox
        Me.cmbKamoku28 = New ComControl.ComClassicComboBox
        Me.cmbKamoku29 = New ComControl.ComClassicComboBox
        Me.cmbKamoku30 = New ComControl.ComClassicComboBox
        Me.pnlKamokuS1 = New System.Windows.Forms.Panel
        Me.pnlKamokuS2 = New System.Windows.Forms.Panel
        Me.chkKamoku2 = New ComControl.ComCheckBox
        Me.pnlKamokuS3 = New System.Windows.Forms.Panel
        Me.chkKamoku3 = New ComControl.ComCheckBox
        Me.pnlKamokuS4 = New System.Windows.Forms.Panel
        Me.chkKamoku4 = New ComControl.ComCheckBox
        Me.pnlKamokuS5 = New System.Windows.Forms.Panel
        Me.chkKamoku5 = New ComControl.ComCheckBox
        Me.pnlKamokuS6 = New System.Windows.Forms.Panel
        Me.chkKamoku6 = New ComControl.ComCheckBox
        Me.pnlKamokuS7 = New System.Windows.Forms.Panel
        Me.chkKamoku7 = New ComControl.ComCheckBox
        Me.pnlKamokuS8 = New System.Windows.Forms.Panel
        Me.chkKamoku8 = New ComControl.ComCheckBox
        Me.pnlKamokuS9 = New System.Windows.Forms.Panel
        Me.chkKamoku9 = New ComControl.ComCheckBox
        Me.pnlKamokuS10 = New System.Windows.Forms.Panel
        Me.chkKamoku10 = New ComControl.ComCheckBox
        Me.pnlKamokuS11 = New System.Windows.Forms.Panel
        Me.chkKamoku11 = New ComControl.ComCheckBox
        Me.pnlKamokuS12 = New System.Windows.Forms.Panel
        Me.chkKamoku12 = New ComControl.ComCheckBox
        Me.pnlKamokuS13 = New System.Windows.Forms.Panel
        Me.chkKamoku13 = New ComControl.ComCheckBox
        Me.pnlKamokuS14 = New System.Windows.Forms.Panel
        Me.chkKamoku14 = New ComControl.ComCheckBox
        Me.pnlKamokuS15 = New System.Windows.Forms.Panel
        Me.chkKamoku15 = New ComControl.ComCheckBox
        Me.pnlKamokuS16 = New System.Windows.Forms.Panel
        Me.chkKamoku16 = New ComControl.ComCheckBox
        Me.pnlKamokuS17 = New System.Windows.Forms.Panel
        Me.chkKamoku17 = New ComControl.ComCheckBox
        Me.pnlKamokuS18 = New System.Windows.Forms.Panel
        Me.chkKamoku18 = New ComControl.ComCheckBox
        Me.pnlKamokuS19 = New System.Windows.Forms.Panel
        Me.chkKamoku19 = New ComControl.ComCheckBox
        Me.pnlKamokuS20 = New System.Windows.Forms.Panel
        Me.chkKamoku20 = New ComControl.ComCheckBox
        Me.pnlKamokuS21 = New System.Windows.Forms.Panel
        Me.chkKamoku21 = New ComControl.ComCheckBox
        Me.pnlKamokuS22 = New System.Windows.Forms.Panel
        Me.chkKamoku22 = New ComControl.ComCheckBox
        Me.pnlKamokuS23 = New System.Windows.Forms.Panel
        Me.chkKamoku23 = New ComControl.ComCheckBox
        Me.pnlKamokuS24 = New System.Windows.Forms.Panel
        Me.chkKamoku24 = New ComControl.ComCheckBox
        Me.pnlKamokuS25 = New System.Windows.Forms.Panel
        Me.chkKamoku25 = New ComControl.ComCheckBox
        Me.pnlKamokuS26 = New System.Windows.Forms.Panel
        Me.chkKamoku26 = New ComControl.ComCheckBox
        Me.pnlKamokuS27 = New System.Windows.Forms.Panel
        Me.chkKamoku27 = New ComControl.ComCheckBox
        Me.pnlKamokuS28 = New System.Windows.Forms.Panel
        Me.chkKamoku28 = New ComControl.ComCheckBox
        Me.pnlKamokuS29 = New System.Windows.Forms.Panel
        Me.chkKamoku29 = New ComControl.ComCheckBox
        Me.pnlKamokuS30 = New System.Windows.Forms.Panel
        Me.chkKamoku30 = New ComControl.ComCheckBox
        Me.btnUp = New ComControl.ComButton
        Me.btnDown = New ComControl.ComButton
        Me.lblNen = New System.Windows.Forms.Label
        Me.cmbNen30 = New ComControl.ComClassicComboBox
        Me.cmbNen29 = New ComControl.ComClassicComboBox
        Me.cmbNen28 = New ComControl.ComClassicComboBox
        Me.cmbNen27 = New ComControl.ComClassicComboBox
        Me.cmbNen26 = New ComControl.ComClassicComboBox
        Me.cmbNen25 = New ComControl.ComClassicComboBox
        Me.cmbNen24 = New ComControl.ComClassicComboBox
        Me.cmbNen23 = New ComControl.ComClassicComboBox
        Me.cmbNen22 = New ComControl.ComClassicComboBox
        Me.cmbNen21 = New ComControl.ComClassicComboBox
        Me.cmbNen20 = New ComControl.ComClassicComboBox
        Me.cmbNen19 = New ComControl.ComClassicComboBox
        Me.cmbNen18 = New ComControl.ComClassicComboBox
        Me.cmbNen17 = New ComControl.ComClassicComboBox
        Me.cmbNen16 = New ComControl.ComClassicComboBox
        Me.cmbNen15 = New ComControl.ComClassicComboBox
        Me.cmbNen14 = New ComControl.ComClassicComboBox
        Me.cmbNen13 = New ComControl.ComClassicComboBox
        Me.cmbNen12 = New ComControl.ComClassicComboBox
        Me.cmbNen11 = New ComControl.ComClassicComboBox
        Me.cmbNen10 = New ComControl.ComClassicComboBox
        Me.cmbNen9 = New ComControl.ComClassicComboBox
        Me.cmbNen8 = New ComControl.ComClassicComboBox
        Me.cmbNen7 = New ComControl.ComClassicComboBox
        Me.cmbNen6 = New ComControl.ComClassicComboBox
        Me.cmbNen5 = New ComControl.ComClassicComboBox
        Me.cmbNen3 = New ComControl.ComClassicComboBox
        Me.cmbNen4 = New ComControl.ComClassicComboBox
        Me.cmbNen2 = New ComControl.ComClassicComboBox
        Me.cmbNen1 = New ComControl.ComClassicComboBox
        Me.pnlSyuKei = New System.Windows.Forms.Panel
        Me.btnCancel = New ComControl.ComHimaButton
        Me.btnOk = New ComControl.ComHimaButton
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.sprKamoku = New SenkaKamokuSpread
        Me.sprKamoku_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.txtKamoku1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKamoku30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKamokuS1.SuspendLayout()
        Me.pnlKamokuS2.SuspendLayout()
        Me.pnlKamokuS3.SuspendLayout()
        Me.pnlKamokuS4.SuspendLayout()
        Me.pnlKamokuS5.SuspendLayout()
        Me.pnlKamokuS6.SuspendLayout()
        Me.pnlKamokuS7.SuspendLayout()
        Me.pnlKamokuS8.SuspendLayout()
        Me.pnlKamokuS9.SuspendLayout()
        Me.pnlKamokuS10.SuspendLayout()
        Me.pnlKamokuS11.SuspendLayout()
        Me.pnlKamokuS12.SuspendLayout()
        Me.pnlKamokuS13.SuspendLayout()
        Me.pnlKamokuS14.SuspendLayout()
        Me.pnlKamokuS15.SuspendLayout()
        Me.pnlKamokuS16.SuspendLayout()
        Me.pnlKamokuS17.SuspendLayout()
        Me.pnlKamokuS18.SuspendLayout()
        Me.pnlKamokuS19.SuspendLayout()
        Me.pnlKamokuS20.SuspendLayout()
        Me.pnlKamokuS21.SuspendLayout()
        Me.pnlKamokuS22.SuspendLayout()
        Me.pnlKamokuS23.SuspendLayout()
        Me.pnlKamokuS24.SuspendLayout()
        Me.pnlKamokuS25.SuspendLayout()
        Me.pnlKamokuS26.SuspendLayout()
        Me.pnlKamokuS27.SuspendLayout()
        Me.pnlKamokuS28.SuspendLayout()
        Me.pnlKamokuS29.SuspendLayout()
        Me.pnlKamokuS30.SuspendLayout()
        Me.pnlSyuKei.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.sprKamoku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKamoku_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(292, 103)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "■ 集計行の設定：" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 集計行欄にチェックを入れた行は集" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 計行に設定されます。集計行間の各" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 科目の時数合計を時数表に表示しま" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 す。必要に応じて科目を移動してく" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 ださい。"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(292, 111)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "■ 科目の削除：" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 削除したい科目を選択し、科目名を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 クリアしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（注意）週案入力後に科目の削除をすると、以前に入力した時数はすべてクリアされます。"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(292, 41)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "■ 学年・組・教科を選択し、科目名を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 入力します（各５文字まで）。"
        '
        'lblKamoku
        '
        Me.lblKamoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblKamoku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKamoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKamoku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lblKamoku.Location = New System.Drawing.Point(306, 1)
        Me.lblKamoku.Name = "lblKamoku"
        Me.lblKamoku.Size = New System.Drawing.Size(149, 24)
        Me.lblKamoku.TabIndex = 11
        Me.lblKamoku.Text = "科目"
        Me.lblKamoku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(1, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 24)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "集計行"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKamoku1
        '
        Me.txtKamoku1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku1.Location = New System.Drawing.Point(306, 25)
        Me.txtKamoku1.MaxLength = 5
        Me.txtKamoku1.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku1.Name = "txtKamoku1"
        Me.txtKamoku1.NoChangeBackColor = False
        Me.txtKamoku1.ScrollBarControl = True
        Me.txtKamoku1.ShowContextMenu = False
        Me.txtKamoku1.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku1.TabIndex = 0
        Me.txtKamoku1.TagSave = False
        Me.txtKamoku1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku1.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku1.WordWrap = False
        Me.txtKamoku1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku2
        '
        Me.txtKamoku2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku2.Location = New System.Drawing.Point(306, 47)
        Me.txtKamoku2.MaxLength = 5
        Me.txtKamoku2.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku2.Name = "txtKamoku2"
        Me.txtKamoku2.NoChangeBackColor = False
        Me.txtKamoku2.ScrollBarControl = True
        Me.txtKamoku2.ShowContextMenu = False
        Me.txtKamoku2.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku2.TabIndex = 3
        Me.txtKamoku2.TagSave = False
        Me.txtKamoku2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku2.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku2.WordWrap = False
        Me.txtKamoku2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku3
        '
        Me.txtKamoku3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku3.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku3.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku3.Location = New System.Drawing.Point(306, 69)
        Me.txtKamoku3.MaxLength = 5
        Me.txtKamoku3.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku3.Name = "txtKamoku3"
        Me.txtKamoku3.NoChangeBackColor = False
        Me.txtKamoku3.ScrollBarControl = True
        Me.txtKamoku3.ShowContextMenu = False
        Me.txtKamoku3.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku3.TabIndex = 6
        Me.txtKamoku3.TagSave = False
        Me.txtKamoku3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku3.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku3.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku3.WordWrap = False
        Me.txtKamoku3.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku4
        '
        Me.txtKamoku4.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku4.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku4.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku4.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku4.Location = New System.Drawing.Point(306, 91)
        Me.txtKamoku4.MaxLength = 5
        Me.txtKamoku4.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku4.Name = "txtKamoku4"
        Me.txtKamoku4.NoChangeBackColor = False
        Me.txtKamoku4.ScrollBarControl = True
        Me.txtKamoku4.ShowContextMenu = False
        Me.txtKamoku4.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku4.TabIndex = 9
        Me.txtKamoku4.TagSave = False
        Me.txtKamoku4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku4.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku4.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku4.WordWrap = False
        Me.txtKamoku4.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku5
        '
        Me.txtKamoku5.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku5.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku5.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku5.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku5.Location = New System.Drawing.Point(306, 113)
        Me.txtKamoku5.MaxLength = 5
        Me.txtKamoku5.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku5.Name = "txtKamoku5"
        Me.txtKamoku5.NoChangeBackColor = False
        Me.txtKamoku5.ScrollBarControl = True
        Me.txtKamoku5.ShowContextMenu = False
        Me.txtKamoku5.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku5.TabIndex = 12
        Me.txtKamoku5.TagSave = False
        Me.txtKamoku5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku5.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku5.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku5.WordWrap = False
        Me.txtKamoku5.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku6
        '
        Me.txtKamoku6.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku6.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku6.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku6.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku6.Location = New System.Drawing.Point(306, 135)
        Me.txtKamoku6.MaxLength = 5
        Me.txtKamoku6.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku6.Name = "txtKamoku6"
        Me.txtKamoku6.NoChangeBackColor = False
        Me.txtKamoku6.ScrollBarControl = True
        Me.txtKamoku6.ShowContextMenu = False
        Me.txtKamoku6.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku6.TabIndex = 15
        Me.txtKamoku6.TagSave = False
        Me.txtKamoku6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku6.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku6.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku6.WordWrap = False
        Me.txtKamoku6.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku7
        '
        Me.txtKamoku7.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku7.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku7.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku7.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku7.Location = New System.Drawing.Point(306, 157)
        Me.txtKamoku7.MaxLength = 5
        Me.txtKamoku7.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku7.Name = "txtKamoku7"
        Me.txtKamoku7.NoChangeBackColor = False
        Me.txtKamoku7.ScrollBarControl = True
        Me.txtKamoku7.ShowContextMenu = False
        Me.txtKamoku7.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku7.TabIndex = 18
        Me.txtKamoku7.TagSave = False
        Me.txtKamoku7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku7.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku7.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku7.WordWrap = False
        Me.txtKamoku7.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku8
        '
        Me.txtKamoku8.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku8.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku8.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku8.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku8.Location = New System.Drawing.Point(306, 179)
        Me.txtKamoku8.MaxLength = 5
        Me.txtKamoku8.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku8.Name = "txtKamoku8"
        Me.txtKamoku8.NoChangeBackColor = False
        Me.txtKamoku8.ScrollBarControl = True
        Me.txtKamoku8.ShowContextMenu = False
        Me.txtKamoku8.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku8.TabIndex = 21
        Me.txtKamoku8.TagSave = False
        Me.txtKamoku8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku8.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku8.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku8.WordWrap = False
        Me.txtKamoku8.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku9
        '
        Me.txtKamoku9.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku9.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku9.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku9.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku9.Location = New System.Drawing.Point(306, 201)
        Me.txtKamoku9.MaxLength = 5
        Me.txtKamoku9.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku9.Name = "txtKamoku9"
        Me.txtKamoku9.NoChangeBackColor = False
        Me.txtKamoku9.ScrollBarControl = True
        Me.txtKamoku9.ShowContextMenu = False
        Me.txtKamoku9.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku9.TabIndex = 24
        Me.txtKamoku9.TagSave = False
        Me.txtKamoku9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku9.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku9.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku9.WordWrap = False
        Me.txtKamoku9.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku10
        '
        Me.txtKamoku10.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku10.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku10.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku10.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku10.Location = New System.Drawing.Point(306, 223)
        Me.txtKamoku10.MaxLength = 5
        Me.txtKamoku10.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku10.Name = "txtKamoku10"
        Me.txtKamoku10.NoChangeBackColor = False
        Me.txtKamoku10.ScrollBarControl = True
        Me.txtKamoku10.ShowContextMenu = False
        Me.txtKamoku10.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku10.TabIndex = 27
        Me.txtKamoku10.TagSave = False
        Me.txtKamoku10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku10.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku10.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku10.WordWrap = False
        Me.txtKamoku10.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku11
        '
        Me.txtKamoku11.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku11.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku11.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku11.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku11.Location = New System.Drawing.Point(306, 245)
        Me.txtKamoku11.MaxLength = 5
        Me.txtKamoku11.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku11.Name = "txtKamoku11"
        Me.txtKamoku11.NoChangeBackColor = False
        Me.txtKamoku11.ScrollBarControl = True
        Me.txtKamoku11.ShowContextMenu = False
        Me.txtKamoku11.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku11.TabIndex = 30
        Me.txtKamoku11.TagSave = False
        Me.txtKamoku11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku11.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku11.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku11.WordWrap = False
        Me.txtKamoku11.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku12
        '
        Me.txtKamoku12.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku12.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku12.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku12.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku12.Location = New System.Drawing.Point(306, 267)
        Me.txtKamoku12.MaxLength = 5
        Me.txtKamoku12.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku12.Name = "txtKamoku12"
        Me.txtKamoku12.NoChangeBackColor = False
        Me.txtKamoku12.ScrollBarControl = True
        Me.txtKamoku12.ShowContextMenu = False
        Me.txtKamoku12.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku12.TabIndex = 33
        Me.txtKamoku12.TagSave = False
        Me.txtKamoku12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku12.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku12.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku12.WordWrap = False
        Me.txtKamoku12.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku13
        '
        Me.txtKamoku13.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku13.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku13.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku13.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku13.Location = New System.Drawing.Point(306, 289)
        Me.txtKamoku13.MaxLength = 5
        Me.txtKamoku13.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku13.Name = "txtKamoku13"
        Me.txtKamoku13.NoChangeBackColor = False
        Me.txtKamoku13.ScrollBarControl = True
        Me.txtKamoku13.ShowContextMenu = False
        Me.txtKamoku13.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku13.TabIndex = 36
        Me.txtKamoku13.TagSave = False
        Me.txtKamoku13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku13.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku13.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku13.WordWrap = False
        Me.txtKamoku13.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku14
        '
        Me.txtKamoku14.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku14.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku14.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku14.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku14.Location = New System.Drawing.Point(306, 311)
        Me.txtKamoku14.MaxLength = 5
        Me.txtKamoku14.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku14.Name = "txtKamoku14"
        Me.txtKamoku14.NoChangeBackColor = False
        Me.txtKamoku14.ScrollBarControl = True
        Me.txtKamoku14.ShowContextMenu = False
        Me.txtKamoku14.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku14.TabIndex = 39
        Me.txtKamoku14.TagSave = False
        Me.txtKamoku14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku14.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku14.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku14.WordWrap = False
        Me.txtKamoku14.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku15
        '
        Me.txtKamoku15.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku15.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku15.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku15.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku15.Location = New System.Drawing.Point(306, 333)
        Me.txtKamoku15.MaxLength = 5
        Me.txtKamoku15.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku15.Name = "txtKamoku15"
        Me.txtKamoku15.NoChangeBackColor = False
        Me.txtKamoku15.ScrollBarControl = True
        Me.txtKamoku15.ShowContextMenu = False
        Me.txtKamoku15.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku15.TabIndex = 42
        Me.txtKamoku15.TagSave = False
        Me.txtKamoku15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku15.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku15.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku15.WordWrap = False
        Me.txtKamoku15.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku16
        '
        Me.txtKamoku16.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku16.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku16.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku16.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku16.Location = New System.Drawing.Point(306, 355)
        Me.txtKamoku16.MaxLength = 5
        Me.txtKamoku16.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku16.Name = "txtKamoku16"
        Me.txtKamoku16.NoChangeBackColor = False
        Me.txtKamoku16.ScrollBarControl = True
        Me.txtKamoku16.ShowContextMenu = False
        Me.txtKamoku16.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku16.TabIndex = 45
        Me.txtKamoku16.TagSave = False
        Me.txtKamoku16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku16.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku16.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku16.WordWrap = False
        Me.txtKamoku16.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku17
        '
        Me.txtKamoku17.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku17.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku17.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku17.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku17.Location = New System.Drawing.Point(306, 377)
        Me.txtKamoku17.MaxLength = 5
        Me.txtKamoku17.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku17.Name = "txtKamoku17"
        Me.txtKamoku17.NoChangeBackColor = False
        Me.txtKamoku17.ScrollBarControl = True
        Me.txtKamoku17.ShowContextMenu = False
        Me.txtKamoku17.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku17.TabIndex = 48
        Me.txtKamoku17.TagSave = False
        Me.txtKamoku17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku17.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku17.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku17.WordWrap = False
        Me.txtKamoku17.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku18
        '
        Me.txtKamoku18.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku18.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku18.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku18.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku18.Location = New System.Drawing.Point(306, 399)
        Me.txtKamoku18.MaxLength = 5
        Me.txtKamoku18.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku18.Name = "txtKamoku18"
        Me.txtKamoku18.NoChangeBackColor = False
        Me.txtKamoku18.ScrollBarControl = True
        Me.txtKamoku18.ShowContextMenu = False
        Me.txtKamoku18.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku18.TabIndex = 51
        Me.txtKamoku18.TagSave = False
        Me.txtKamoku18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku18.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku18.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku18.WordWrap = False
        Me.txtKamoku18.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku19
        '
        Me.txtKamoku19.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku19.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku19.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku19.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku19.Location = New System.Drawing.Point(306, 421)
        Me.txtKamoku19.MaxLength = 5
        Me.txtKamoku19.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku19.Name = "txtKamoku19"
        Me.txtKamoku19.NoChangeBackColor = False
        Me.txtKamoku19.ScrollBarControl = True
        Me.txtKamoku19.ShowContextMenu = False
        Me.txtKamoku19.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku19.TabIndex = 54
        Me.txtKamoku19.TagSave = False
        Me.txtKamoku19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku19.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku19.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku19.WordWrap = False
        Me.txtKamoku19.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        '
        'txtKamoku20
        '
        Me.txtKamoku20.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtKamoku20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKamoku20.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtKamoku20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKamoku20.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtKamoku20.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtKamoku20.Location = New System.Drawing.Point(306, 443)
        Me.txtKamoku20.MaxLength = 5
        Me.txtKamoku20.MoveType = ComControl.ComEdit.遷移タイプ.Tab_Enter_矢印
        Me.txtKamoku20.Name = "txtKamoku20"
        Me.txtKamoku20.NoChangeBackColor = False
        Me.txtKamoku20.ScrollBarControl = True
        Me.txtKamoku20.ShowContextMenu = False
        Me.txtKamoku20.Size = New System.Drawing.Size(148, 22)
        Me.txtKamoku20.TabIndex = 57
        Me.txtKamoku20.TagSave = False
        Me.txtKamoku20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKamoku20.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Center
        Me.txtKamoku20.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtKamoku20.WordWrap = False
        Me.txtKamoku20.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.Character
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub

End Class

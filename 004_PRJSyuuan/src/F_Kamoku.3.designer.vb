Partial Class F_Kamoku
    Inherits ComControl.ComHimaSubForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim FpScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Kamoku))
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap5 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        '
        'cmbNen13
        '
        Me.cmbNen13.FormattingEnabled = True
        Me.cmbNen13.IntegralHeight = False
        Me.cmbNen13.Location = New System.Drawing.Point(454, 289)
        Me.cmbNen13.Name = "cmbNen13"
        Me.cmbNen13.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen13.TabIndex = 37
        Me.cmbNen13.Value = ""
        '
        'cmbNen12
        '
        Me.cmbNen12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen12.FirstBrank = False
        Me.cmbNen12.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen12.FormattingEnabled = True
        Me.cmbNen12.IntegralHeight = False
        Me.cmbNen12.Location = New System.Drawing.Point(454, 267)
        Me.cmbNen12.Name = "cmbNen12"
        Me.cmbNen12.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen12.TabIndex = 34
        Me.cmbNen12.Value = ""
        '
        'cmbNen11
        '
        Me.cmbNen11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen11.FirstBrank = False
        Me.cmbNen11.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen11.FormattingEnabled = True
        Me.cmbNen11.IntegralHeight = False
        Me.cmbNen11.Location = New System.Drawing.Point(454, 245)
        Me.cmbNen11.Name = "cmbNen11"
        Me.cmbNen11.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen11.TabIndex = 31
        Me.cmbNen11.Value = ""
        '
        'cmbNen10
        '
        Me.cmbNen10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen10.FirstBrank = False
        Me.cmbNen10.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen10.FormattingEnabled = True
        Me.cmbNen10.IntegralHeight = False
        Me.cmbNen10.Location = New System.Drawing.Point(454, 223)
        Me.cmbNen10.Name = "cmbNen10"
        Me.cmbNen10.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen10.TabIndex = 28
        Me.cmbNen10.Value = ""
        '
        'cmbNen9
        '
        Me.cmbNen9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen9.FirstBrank = False
        Me.cmbNen9.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen9.FormattingEnabled = True
        Me.cmbNen9.IntegralHeight = False
        Me.cmbNen9.Location = New System.Drawing.Point(454, 201)
        Me.cmbNen9.Name = "cmbNen9"
        Me.cmbNen9.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen9.TabIndex = 25
        Me.cmbNen9.Value = ""
        '
        'cmbNen8
        '
        Me.cmbNen8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen8.FirstBrank = False
        Me.cmbNen8.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen8.FormattingEnabled = True
        Me.cmbNen8.IntegralHeight = False
        Me.cmbNen8.Location = New System.Drawing.Point(454, 179)
        Me.cmbNen8.Name = "cmbNen8"
        Me.cmbNen8.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen8.TabIndex = 22
        Me.cmbNen8.Value = ""
        '
        'cmbNen7
        '
        Me.cmbNen7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen7.FirstBrank = False
        Me.cmbNen7.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen7.FormattingEnabled = True
        Me.cmbNen7.IntegralHeight = False
        Me.cmbNen7.Location = New System.Drawing.Point(454, 157)
        Me.cmbNen7.Name = "cmbNen7"
        Me.cmbNen7.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen7.TabIndex = 19
        Me.cmbNen7.Value = ""
        '
        'cmbNen6
        '
        Me.cmbNen6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen6.FirstBrank = False
        Me.cmbNen6.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen6.FormattingEnabled = True
        Me.cmbNen6.IntegralHeight = False
        Me.cmbNen6.Location = New System.Drawing.Point(454, 135)
        Me.cmbNen6.Name = "cmbNen6"
        Me.cmbNen6.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen6.TabIndex = 16
        Me.cmbNen6.Value = ""
        '
        'cmbNen5
        '
        Me.cmbNen5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen5.FirstBrank = False
        Me.cmbNen5.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen5.FormattingEnabled = True
        Me.cmbNen5.IntegralHeight = False
        Me.cmbNen5.Location = New System.Drawing.Point(454, 113)
        Me.cmbNen5.Name = "cmbNen5"
        Me.cmbNen5.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen5.TabIndex = 13
        Me.cmbNen5.Value = ""
        '
        'cmbNen3
        '
        Me.cmbNen3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen3.FirstBrank = False
        Me.cmbNen3.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen3.FormattingEnabled = True
        Me.cmbNen3.IntegralHeight = False
        Me.cmbNen3.Location = New System.Drawing.Point(454, 69)
        Me.cmbNen3.Name = "cmbNen3"
        Me.cmbNen3.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen3.TabIndex = 7
        Me.cmbNen3.Value = ""
        '
        'cmbNen4
        '
        Me.cmbNen4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen4.FirstBrank = False
        Me.cmbNen4.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen4.FormattingEnabled = True
        Me.cmbNen4.IntegralHeight = False
        Me.cmbNen4.Location = New System.Drawing.Point(454, 91)
        Me.cmbNen4.Name = "cmbNen4"
        Me.cmbNen4.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen4.TabIndex = 10
        Me.cmbNen4.Value = ""
        '
        'cmbNen2
        '
        Me.cmbNen2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen2.FirstBrank = False
        Me.cmbNen2.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen2.FormattingEnabled = True
        Me.cmbNen2.IntegralHeight = False
        Me.cmbNen2.Location = New System.Drawing.Point(454, 47)
        Me.cmbNen2.Name = "cmbNen2"
        Me.cmbNen2.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen2.TabIndex = 4
        Me.cmbNen2.Value = ""
        '
        'cmbNen1
        '
        Me.cmbNen1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen1.FirstBrank = False
        Me.cmbNen1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen1.FormattingEnabled = True
        Me.cmbNen1.IntegralHeight = False
        Me.cmbNen1.Location = New System.Drawing.Point(454, 25)
        Me.cmbNen1.Name = "cmbNen1"
        Me.cmbNen1.Size = New System.Drawing.Size(56, 22)
        Me.cmbNen1.TabIndex = 1
        Me.cmbNen1.Value = ""
        '
        'pnlSyuKei
        '
        Me.pnlSyuKei.BackColor = System.Drawing.Color.Transparent
        Me.pnlSyuKei.Controls.Add(Me.Label6)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS1)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS2)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS3)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS4)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS5)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS6)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS7)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS8)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS9)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS10)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS11)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS12)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS13)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS14)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS15)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS16)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS17)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS18)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS19)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS20)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS21)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS22)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS23)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS24)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS25)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS26)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS27)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS28)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS29)
        Me.pnlSyuKei.Controls.Add(Me.pnlKamokuS30)
        Me.pnlSyuKei.Location = New System.Drawing.Point(629, 0)
        Me.pnlSyuKei.Name = "pnlSyuKei"
        Me.pnlSyuKei.Size = New System.Drawing.Size(89, 685)
        Me.pnlSyuKei.TabIndex = 90
        Me.pnlSyuKei.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.ImageName = "ポップアップキャンセル"
        Me.btnCancel.Location = New System.Drawing.Point(160, 648)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(37, 52, 37, 52)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(113, 33)
        Me.btnCancel.TabIndex = 391
        '
        'btnOk
        '
        Me.btnOk.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.ImageName = "ポップアップOK"
        Me.btnOk.Location = New System.Drawing.Point(28, 648)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(20, 25, 20, 25)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(113, 33)
        Me.btnOk.TabIndex = 390
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.Button2)
        Me.pnlBase.Controls.Add(Me.Button1)
        Me.pnlBase.Controls.Add(Me.sprKamoku)
        Me.pnlBase.Controls.Add(Me.btnDown)
        Me.pnlBase.Controls.Add(Me.btnUp)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.btnOk)
        Me.pnlBase.Controls.Add(Me.lblNen)
        Me.pnlBase.Controls.Add(Me.cmbKamoku1)
        Me.pnlBase.Controls.Add(Me.lblKamoku)
        Me.pnlBase.Controls.Add(Me.cmbKamoku2)
        Me.pnlBase.Controls.Add(Me.txtKamoku30)
        Me.pnlBase.Controls.Add(Me.cmbKamoku4)
        Me.pnlBase.Controls.Add(Me.txtKamoku29)
        Me.pnlBase.Controls.Add(Me.cmbNen30)
        Me.pnlBase.Controls.Add(Me.txtKamoku28)
        Me.pnlBase.Controls.Add(Me.cmbKamoku3)
        Me.pnlBase.Controls.Add(Me.txtKamoku27)
        Me.pnlBase.Controls.Add(Me.cmbNen29)
        Me.pnlBase.Controls.Add(Me.txtKamoku26)
        Me.pnlBase.Controls.Add(Me.cmbKamoku5)
        Me.pnlBase.Controls.Add(Me.txtKamoku25)
        Me.pnlBase.Controls.Add(Me.cmbNen28)
        Me.pnlBase.Controls.Add(Me.txtKamoku24)
        Me.pnlBase.Controls.Add(Me.cmbKamoku6)
        Me.pnlBase.Controls.Add(Me.txtKamoku23)
        Me.pnlBase.Controls.Add(Me.cmbNen27)
        Me.pnlBase.Controls.Add(Me.txtKamoku22)
        Me.pnlBase.Controls.Add(Me.cmbKamoku7)
        Me.pnlBase.Controls.Add(Me.txtKamoku21)
        Me.pnlBase.Controls.Add(Me.cmbNen26)
        Me.pnlBase.Controls.Add(Me.txtKamoku20)
        Me.pnlBase.Controls.Add(Me.cmbKamoku8)
        Me.pnlBase.Controls.Add(Me.txtKamoku19)
        Me.pnlBase.Controls.Add(Me.cmbNen25)
        Me.pnlBase.Controls.Add(Me.txtKamoku18)
        Me.pnlBase.Controls.Add(Me.cmbKamoku9)
        Me.pnlBase.Controls.Add(Me.txtKamoku17)
        Me.pnlBase.Controls.Add(Me.cmbNen24)
        Me.pnlBase.Controls.Add(Me.txtKamoku16)
        Me.pnlBase.Controls.Add(Me.cmbKamoku10)
        Me.pnlBase.Controls.Add(Me.txtKamoku15)
        Me.pnlBase.Controls.Add(Me.cmbNen23)
        Me.pnlBase.Controls.Add(Me.txtKamoku14)
        Me.pnlBase.Controls.Add(Me.cmbKamoku11)
        Me.pnlBase.Controls.Add(Me.txtKamoku13)
        Me.pnlBase.Controls.Add(Me.cmbNen22)
        Me.pnlBase.Controls.Add(Me.txtKamoku12)
        Me.pnlBase.Controls.Add(Me.cmbKamoku12)
        Me.pnlBase.Controls.Add(Me.txtKamoku11)
        Me.pnlBase.Controls.Add(Me.cmbNen21)
        Me.pnlBase.Controls.Add(Me.txtKamoku10)
        Me.pnlBase.Controls.Add(Me.cmbKamoku13)
        Me.pnlBase.Controls.Add(Me.txtKamoku9)
        Me.pnlBase.Controls.Add(Me.cmbNen20)
        Me.pnlBase.Controls.Add(Me.txtKamoku8)
        Me.pnlBase.Controls.Add(Me.cmbKamoku14)
        Me.pnlBase.Controls.Add(Me.txtKamoku7)
        Me.pnlBase.Controls.Add(Me.cmbNen19)
        Me.pnlBase.Controls.Add(Me.txtKamoku6)
        Me.pnlBase.Controls.Add(Me.cmbKamoku15)
        Me.pnlBase.Controls.Add(Me.txtKamoku5)
        Me.pnlBase.Controls.Add(Me.cmbNen18)
        Me.pnlBase.Controls.Add(Me.txtKamoku4)
        Me.pnlBase.Controls.Add(Me.cmbKamoku16)
        Me.pnlBase.Controls.Add(Me.txtKamoku3)
        Me.pnlBase.Controls.Add(Me.cmbNen17)
        Me.pnlBase.Controls.Add(Me.txtKamoku2)
        Me.pnlBase.Controls.Add(Me.cmbKamoku17)
        Me.pnlBase.Controls.Add(Me.txtKamoku1)
        Me.pnlBase.Controls.Add(Me.cmbNen16)
        Me.pnlBase.Controls.Add(Me.cmbKamoku18)
        Me.pnlBase.Controls.Add(Me.cmbNen15)
        Me.pnlBase.Controls.Add(Me.cmbKamoku19)
        Me.pnlBase.Controls.Add(Me.cmbNen14)
        Me.pnlBase.Controls.Add(Me.cmbKamoku20)
        Me.pnlBase.Controls.Add(Me.cmbNen13)
        Me.pnlBase.Controls.Add(Me.cmbKamoku21)
        Me.pnlBase.Controls.Add(Me.cmbNen12)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.cmbKamoku22)
        Me.pnlBase.Controls.Add(Me.cmbNen11)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.cmbKamoku23)
        Me.pnlBase.Controls.Add(Me.cmbNen10)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Controls.Add(Me.cmbKamoku24)
        Me.pnlBase.Controls.Add(Me.cmbNen1)
        Me.pnlBase.Controls.Add(Me.cmbNen9)
        Me.pnlBase.Controls.Add(Me.cmbNen2)
        Me.pnlBase.Controls.Add(Me.cmbKamoku25)
        Me.pnlBase.Controls.Add(Me.lblSubject)
        Me.pnlBase.Controls.Add(Me.cmbNen8)
        Me.pnlBase.Controls.Add(Me.cmbNen4)
        Me.pnlBase.Controls.Add(Me.cmbKamoku26)
        Me.pnlBase.Controls.Add(Me.cmbKamoku30)
        Me.pnlBase.Controls.Add(Me.cmbNen7)
        Me.pnlBase.Controls.Add(Me.cmbNen3)
        Me.pnlBase.Controls.Add(Me.cmbKamoku27)
        Me.pnlBase.Controls.Add(Me.cmbKamoku29)
        Me.pnlBase.Controls.Add(Me.cmbNen6)
        Me.pnlBase.Controls.Add(Me.cmbNen5)
        Me.pnlBase.Controls.Add(Me.cmbKamoku28)
        Me.pnlBase.Controls.Add(Me.pnlSyuKei)
        Me.pnlBase.Location = New System.Drawing.Point(4, 38)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(849, 686)
        Me.pnlBase.TabIndex = 392
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(105, 587)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(136, 51)
        Me.Button2.TabIndex = 394
        Me.Button2.Text = "まわれ右"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(106, 513)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 48)
        Me.Button1.TabIndex = 393
        Me.Button1.Text = "ちょこざい"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'sprKamoku
        '
        Me.sprKamoku.AccessibleDescription = ""
        Me.sprKamoku.CellModified = False
        Me.sprKamoku.ClipboardPasteFlg = True
        Me.sprKamoku.EditCell = Nothing
        Me.sprKamoku.EnterMove = True
        Me.sprKamoku.ExcelPaste = False
        Me.sprKamoku.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.先頭へ移動
        Me.sprKamoku.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.先頭へ移動
        Me.sprKamoku.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprKamoku.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKamoku.HorizontalScrollBar.Name = ""
        Me.sprKamoku.HorizontalScrollBar.Renderer = FpScrollBarRenderer2
        Me.sprKamoku.HorizontalScrollBar.TabIndex = 0
        Me.sprKamoku.LastExecActionH = ComSpread.ComSpread.最終セルアクション.最終へ移動
        Me.sprKamoku.LastExecActionV = ComSpread.ComSpread.最終セルアクション.最終へ移動
        Me.sprKamoku.Location = New System.Drawing.Point(293, 0)
        Me.sprKamoku.MoveCellAction = ComSpread.ComSpread.カーソル方向.下
        Me.sprKamoku.Name = "sprKamoku"
        Me.sprKamoku.P_CL = Nothing
        Me.sprKamoku.PairSpread = Nothing
        Me.sprKamoku.PasteFromExcel = False
        Me.sprKamoku.PasteNextSpread = Nothing
        Me.sprKamoku.ScrollBarControl = True
        Me.sprKamoku.SetContextMenu = True
        Me.sprKamoku.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKamoku_Sheet1})
        Me.sprKamoku.Size = New System.Drawing.Size(479, 683)
        Me.sprKamoku.SubjectWordWrapEndRow = Nothing
        Me.sprKamoku.SubjectWordWrapPairMoveRow = -1
        Me.sprKamoku.SubjectWordWrapStaRow = Nothing
        Me.sprKamoku.TabIndex = 392
        Me.sprKamoku.TangenWordWrapEndColumn = Nothing
        Me.sprKamoku.TangenWordWrapStaColumn = Nothing
        Me.sprKamoku.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKamoku.VerticalScrollBar.Name = ""
        Me.sprKamoku.VerticalScrollBar.Renderer = FpScrollBarRenderer2
        Me.sprKamoku.VerticalScrollBar.TabIndex = 1
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprKamoku.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprKamoku.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        Me.sprKamoku_Sheet1.Reset()
        Me.sprKamoku_Sheet1.SheetName = "Sheet1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(292, 103)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "■ 学年・組に紐づかない科目を登録す" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 る際は、学年・組で「－」を選択し、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 　教科は「その他」を選択してくださ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 い。"
        '
        'F_Kamoku
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(858, 728)
        Me.Controls.Add(Me.pnlBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Kamoku"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "科目の登録"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.Gray
        Me.TitleString = "科目の登録"
        CType(Me.txtKamoku1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKamoku30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKamokuS1.ResumeLayout(False)
        Me.pnlKamokuS1.PerformLayout()
        Me.pnlKamokuS2.ResumeLayout(False)
        Me.pnlKamokuS2.PerformLayout()
        Me.pnlKamokuS3.ResumeLayout(False)
        Me.pnlKamokuS3.PerformLayout()
        Me.pnlKamokuS4.ResumeLayout(False)
        Me.pnlKamokuS4.PerformLayout()
        Me.pnlKamokuS5.ResumeLayout(False)
        Me.pnlKamokuS5.PerformLayout()
        Me.pnlKamokuS6.ResumeLayout(False)
        Me.pnlKamokuS6.PerformLayout()
        Me.pnlKamokuS7.ResumeLayout(False)
        Me.pnlKamokuS7.PerformLayout()
        Me.pnlKamokuS8.ResumeLayout(False)
        Me.pnlKamokuS8.PerformLayout()
        Me.pnlKamokuS9.ResumeLayout(False)
        Me.pnlKamokuS9.PerformLayout()
        Me.pnlKamokuS10.ResumeLayout(False)
        Me.pnlKamokuS10.PerformLayout()
        Me.pnlKamokuS11.ResumeLayout(False)
        Me.pnlKamokuS11.PerformLayout()
        Me.pnlKamokuS12.ResumeLayout(False)
        Me.pnlKamokuS12.PerformLayout()
        Me.pnlKamokuS13.ResumeLayout(False)
        Me.pnlKamokuS13.PerformLayout()
        Me.pnlKamokuS14.ResumeLayout(False)
        Me.pnlKamokuS14.PerformLayout()
        Me.pnlKamokuS15.ResumeLayout(False)
        Me.pnlKamokuS15.PerformLayout()
        Me.pnlKamokuS16.ResumeLayout(False)
        Me.pnlKamokuS16.PerformLayout()
        Me.pnlKamokuS17.ResumeLayout(False)
        Me.pnlKamokuS17.PerformLayout()
        Me.pnlKamokuS18.ResumeLayout(False)
        Me.pnlKamokuS18.PerformLayout()
        Me.pnlKamokuS19.ResumeLayout(False)
        Me.pnlKamokuS19.PerformLayout()
        Me.pnlKamokuS20.ResumeLayout(False)
        Me.pnlKamokuS20.PerformLayout()
        Me.pnlKamokuS21.ResumeLayout(False)
        Me.pnlKamokuS21.PerformLayout()
        Me.pnlKamokuS22.ResumeLayout(False)
        Me.pnlKamokuS22.PerformLayout()
        Me.pnlKamokuS23.ResumeLayout(False)
        Me.pnlKamokuS23.PerformLayout()
        Me.pnlKamokuS24.ResumeLayout(False)
        Me.pnlKamokuS24.PerformLayout()
        Me.pnlKamokuS25.ResumeLayout(False)
        Me.pnlKamokuS25.PerformLayout()
        Me.pnlKamokuS26.ResumeLayout(False)
        Me.pnlKamokuS26.PerformLayout()
        Me.pnlKamokuS27.ResumeLayout(False)
        Me.pnlKamokuS27.PerformLayout()
        Me.pnlKamokuS28.ResumeLayout(False)
        Me.pnlKamokuS28.PerformLayout()
        Me.pnlKamokuS29.ResumeLayout(False)
        Me.pnlKamokuS29.PerformLayout()
        Me.pnlKamokuS30.ResumeLayout(False)
        Me.pnlKamokuS30.PerformLayout()
        Me.pnlSyuKei.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.sprKamoku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKamoku_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KomaEdit
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは、Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim InputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KomaEdit))
        Me.cmbNen = New ComControl.ComHimaNenCombo()
        Me.sprKoma = New PRJ_Syuuan.KomaSpread()
        Me.sprKoma_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbMinutes = New PRJ_Syuuan.MinitesComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New ComControl.ComEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblKara1 = New System.Windows.Forms.Label()
        Me.cmbWeek1 = New PRJ_Syuuan.WeekComboBox()
        Me.cmbWeek2 = New PRJ_Syuuan.WeekComboBox()
        Me.pnlBottom.SuspendLayout()
        CType(Me.sprKoma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKoma_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 651)
        Me.pnlBottom.Size = New System.Drawing.Size(579, 63)
        Me.pnlBottom.TabIndex = 6
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(156, 16)
        Me.btnOK.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(309, 16)
        Me.btnClose.TabIndex = 2
        '
        'cmbNen
        '
        Me.cmbNen.BackColor = System.Drawing.Color.Transparent
        Me.cmbNen.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbNen.BorderWidth = 2
        Me.cmbNen.DisplayItems = 12
        Me.cmbNen.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbNen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbNen.Location = New System.Drawing.Point(172, 3)
        Me.cmbNen.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Radius = 10
        Me.cmbNen.SelectedIndex = -1
        Me.cmbNen.SelectedItem = Nothing
        Me.cmbNen.SelectedValue = -1
        Me.cmbNen.Size = New System.Drawing.Size(77, 33)
        Me.cmbNen.TabIndex = 2
        Me.cmbNen.TabStop = False
        Me.cmbNen.Visible = False
        '
        'sprKoma
        '
        Me.sprKoma.AccessibleDescription = ""
        Me.sprKoma.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.sprKoma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprKoma.CellModified = False
        Me.sprKoma.ClipboardPasteFlg = True
        Me.sprKoma.EditCell = Nothing
        Me.sprKoma.EditModePermanent = True
        Me.sprKoma.EnterMove = True
        Me.sprKoma.ExcelPaste = False
        Me.sprKoma.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.セル選択
        Me.sprKoma.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.セル選択
        Me.sprKoma.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprKoma.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKoma.HorizontalScrollBar.Name = ""
        Me.sprKoma.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprKoma.HorizontalScrollBar.TabIndex = 0
        Me.sprKoma.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprKoma.LastExecActionH = ComSpread.ComSpread.最終セルアクション.セル選択
        Me.sprKoma.LastExecActionV = ComSpread.ComSpread.最終セルアクション.セル選択
        Me.sprKoma.Location = New System.Drawing.Point(26, 134)
        Me.sprKoma.MoveCellAction = ComSpread.ComSpread.カーソル方向.右
        Me.sprKoma.Name = "sprKoma"
        Me.sprKoma.P_CL = Nothing
        Me.sprKoma.P_JIDOID = Nothing
        Me.sprKoma.P_NAME = Nothing
        Me.sprKoma.P_ZENKO = False
        Me.sprKoma.PairSpread = Nothing
        Me.sprKoma.PasteFromExcel = False
        Me.sprKoma.PasteNextSpread = Nothing
        Me.sprKoma.ScrollBarControl = True
        Me.sprKoma.SetContextMenu = True
        Me.sprKoma.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKoma_Sheet1})
        Me.sprKoma.Size = New System.Drawing.Size(535, 457)
        Me.sprKoma.SubjectWordWrapEndRow = Nothing
        Me.sprKoma.SubjectWordWrapPairMoveRow = -1
        Me.sprKoma.SubjectWordWrapStaRow = Nothing
        Me.sprKoma.TabIndex = 3
        Me.sprKoma.TangenWordWrapEndColumn = Nothing
        Me.sprKoma.TangenWordWrapStaColumn = Nothing
        Me.sprKoma.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKoma.VerticalScrollBar.Name = ""
        Me.sprKoma.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.sprKoma.VerticalScrollBar.TabIndex = 1
        Me.sprKoma.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprKoma.起動モード = PRJ_Syuuan.F_WeekPlan.Enum起動モード.メニューから
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprKoma.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprKoma.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'sprKoma_Sheet1
        '
        Me.sprKoma_Sheet1.Reset()
        Me.sprKoma_Sheet1.SheetName = "Sheet1"
        Me.sprKoma_Sheet1.ColumnHeader.RowCount = 0
        Me.sprKoma_Sheet1.RowHeader.ColumnCount = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(23, 616)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "通常授業の授業時間："
        '
        'cmbMinutes
        '
        Me.cmbMinutes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbMinutes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinutes.FirstBrank = False
        Me.cmbMinutes.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.cmbMinutes.FormattingEnabled = True
        Me.cmbMinutes.IntegralHeight = False
        Me.cmbMinutes.ItemHeight = 18
        Me.cmbMinutes.Location = New System.Drawing.Point(175, 611)
        Me.cmbMinutes.Name = "cmbMinutes"
        Me.cmbMinutes.SelectedValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.cmbMinutes.Size = New System.Drawing.Size(76, 24)
        Me.cmbMinutes.TabIndex = 4
        Me.cmbMinutes.Value = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(23, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "時間割名称："
        '
        'txtName
        '
        Me.txtName.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtName.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.txtName.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtName.Location = New System.Drawing.Point(123, 54)
        Me.txtName.MaxLength = 40
        Me.txtName.MoveType = ComControl.ComEdit.遷移タイプ.名前指定
        Me.txtName.Name = "txtName"
        Me.txtName.NoChangeBackColor = False
        Me.txtName.ScrollBarControl = True
        Me.txtName.ShowContextMenu = False
        Me.txtName.Size = New System.Drawing.Size(236, 24)
        Me.txtName.TabIndex = 0
        Me.txtName.TagSave = False
        Me.txtName.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtName.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtName.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Top
        Me.txtName.WordWrap = False
        Me.txtName.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(23, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 14)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "使用期間　："
        '
        'lblKara1
        '
        Me.lblKara1.AutoSize = True
        Me.lblKara1.BackColor = System.Drawing.Color.Transparent
        Me.lblKara1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!)
        Me.lblKara1.Location = New System.Drawing.Point(331, 93)
        Me.lblKara1.Name = "lblKara1"
        Me.lblKara1.Size = New System.Drawing.Size(21, 14)
        Me.lblKara1.TabIndex = 202
        Me.lblKara1.Text = "～"
        '
        'cmbWeek1
        '
        Me.cmbWeek1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWeek1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeek1.FirstBrank = False
        Me.cmbWeek1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWeek1.FormattingEnabled = True
        Me.cmbWeek1.ItemHeight = 18
        Me.cmbWeek1.Location = New System.Drawing.Point(122, 87)
        Me.cmbWeek1.Name = "cmbWeek1"
        Me.cmbWeek1.P_CL = Nothing
        Me.cmbWeek1.P_READONLY = False
        Me.cmbWeek1.P_YJ = 0
        Me.cmbWeek1.SelectedValue = Nothing
        Me.cmbWeek1.Size = New System.Drawing.Size(206, 24)
        Me.cmbWeek1.TabIndex = 1
        Me.cmbWeek1.Value = ""
        '
        'cmbWeek2
        '
        Me.cmbWeek2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbWeek2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWeek2.FirstBrank = False
        Me.cmbWeek2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWeek2.FormattingEnabled = True
        Me.cmbWeek2.ItemHeight = 18
        Me.cmbWeek2.Location = New System.Drawing.Point(355, 87)
        Me.cmbWeek2.Name = "cmbWeek2"
        Me.cmbWeek2.P_CL = Nothing
        Me.cmbWeek2.P_READONLY = False
        Me.cmbWeek2.P_YJ = 0
        Me.cmbWeek2.SelectedValue = Nothing
        Me.cmbWeek2.Size = New System.Drawing.Size(206, 24)
        Me.cmbWeek2.TabIndex = 2
        Me.cmbWeek2.Value = ""
        '
        'F_KomaEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 718)
        Me.Controls.Add(Me.cmbWeek2)
        Me.Controls.Add(Me.cmbWeek1)
        Me.Controls.Add(Me.lblKara1)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cmbMinutes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.sprKoma)
        Me.Controls.Add(Me.cmbNen)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_KomaEdit"
        Me.Text = "コマの設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.[Default]
        Me.TitleString = "コマの設定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.cmbNen, 0)
        Me.Controls.SetChildIndex(Me.sprKoma, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.cmbMinutes, 0)
        Me.Controls.SetChildIndex(Me.txtName, 0)
        Me.Controls.SetChildIndex(Me.lblKara1, 0)
        Me.Controls.SetChildIndex(Me.cmbWeek1, 0)
        Me.Controls.SetChildIndex(Me.cmbWeek2, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.sprKoma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKoma_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmbNen As ComControl.ComHimaNenCombo
    Friend WithEvents sprKoma As PRJ_Syuuan.KomaSpread
    Friend WithEvents sprKoma_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbMinutes As PRJ_Syuuan.MinitesComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As ComControl.ComEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblKara1 As System.Windows.Forms.Label
    Friend WithEvents cmbWeek1 As PRJ_Syuuan.WeekComboBox
    Friend WithEvents cmbWeek2 As PRJ_Syuuan.WeekComboBox
End Class

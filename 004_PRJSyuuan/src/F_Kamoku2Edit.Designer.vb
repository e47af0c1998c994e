<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Kamoku2Edit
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Kamoku2Edit))
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprKamoku = New PRJ_Syuuan.Kamoku2Spread()
        Me.sprKamoku_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnDown = New ComControl.ComButton()
        Me.btnUp = New ComControl.ComButton()
        Me.lblParent = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Dim InputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        CType(Me.sprKamoku, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprKamoku_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 447)
        Me.pnlBottom.Size = New System.Drawing.Size(556, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(145, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(298, 16)
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.Label2)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Controls.Add(Me.sprKamoku)
        Me.ComHimaSubPanel1.Controls.Add(Me.btnDown)
        Me.ComHimaSubPanel1.Controls.Add(Me.btnUp)
        Me.ComHimaSubPanel1.Controls.Add(Me.lblParent)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label3)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(555, 407)
        Me.ComHimaSubPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 324)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(506, 48)
        Me.Label2.TabIndex = 2102
        Me.Label2.Text = "※設定できる科目数は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　親科目・子科目・集計行を合わせて４０個までです。"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(526, 79)
        Me.Label1.TabIndex = 2101
        Me.Label1.Text = "・教科を選択し、子科目として使用したい科目名を入力してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・教科で「削除」を選択すると、その子科目は削除されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・親科目と同じ科目名の子科目は、単元・めあての自動" &
    "挿入対象です。"
        '
        'sprKamoku
        '
        Me.sprKamoku.AccessibleDescription = "sprKamoku, Sheet1, Row 0, Column 0, "
        Me.sprKamoku.AllowColumnMove = True
        Me.sprKamoku.AllowColumnMoveMultiple = True
        Me.sprKamoku.AllowDragDrop = True
        Me.sprKamoku.AllowDragFill = True
        Me.sprKamoku.AllowRowMove = True
        Me.sprKamoku.AllowRowMoveMultiple = True
        Me.sprKamoku.AllowUserToTouchZoom = False
        Me.sprKamoku.AllowUserZoom = False
        Me.sprKamoku.BackColor = System.Drawing.Color.LightYellow
        Me.sprKamoku.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.sprKamoku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprKamoku.CellModified = False
        Me.sprKamoku.ClipboardPasteFlg = True
        Me.sprKamoku.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprKamoku.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprKamoku.EditCell = Nothing
        Me.sprKamoku.EditModePermanent = True
        Me.sprKamoku.EditModeReplace = True
        Me.sprKamoku.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprKamoku.EnterMove = True
        Me.sprKamoku.ExcelPaste = False
        Me.sprKamoku.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.先頭列選択
        Me.sprKamoku.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.先頭行選択
        Me.sprKamoku.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprKamoku.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKamoku.HorizontalScrollBar.Name = ""
        Me.sprKamoku.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprKamoku.HorizontalScrollBar.TabIndex = 0
        Me.sprKamoku.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprKamoku.LastExecActionH = ComSpread.ComSpread.最終セルアクション.最終列選択
        Me.sprKamoku.LastExecActionV = ComSpread.ComSpread.最終セルアクション.最終行選択
        Me.sprKamoku.Location = New System.Drawing.Point(111, 134)
        Me.sprKamoku.MoveCellAction = ComSpread.ComSpread.カーソル方向.右
        Me.sprKamoku.Name = "sprKamoku"
        Me.sprKamoku.PairSpread = Nothing
        Me.sprKamoku.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.sprKamoku.PARENT_KAMOKU = Nothing
        Me.sprKamoku.PasteFromExcel = True
        Me.sprKamoku.PasteNextSpread = Nothing
        Me.sprKamoku.RetainSelectionBlock = False
        Me.sprKamoku.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprKamoku.ScrollBarControl = True
        Me.sprKamoku.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.sprKamoku.SetContextMenu = True
        Me.sprKamoku.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprKamoku_Sheet1})
        Me.sprKamoku.ShowGrippersInEditingStatus = False
        Me.sprKamoku.Size = New System.Drawing.Size(230, 170)
        Me.sprKamoku.SubjectWordWrapEndRow = Nothing
        Me.sprKamoku.SubjectWordWrapPairMoveRow = -1
        Me.sprKamoku.SubjectWordWrapStaRow = Nothing
        Me.sprKamoku.TabIndex = 2100
        Me.sprKamoku.TabKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprKamoku.TangenWordWrapEndColumn = Nothing
        Me.sprKamoku.TangenWordWrapStaColumn = Nothing
        Me.sprKamoku.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.sprKamoku.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprKamoku.VerticalScrollBar.Name = ""
        Me.sprKamoku.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.sprKamoku.VerticalScrollBar.TabIndex = 47
        Me.sprKamoku.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.sprKamoku.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        Me.sprKamoku.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'sprKamoku_Sheet1
        '
        Me.sprKamoku_Sheet1.Reset()
        Me.sprKamoku_Sheet1.SheetName = "Sheet1"
        Me.sprKamoku_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '列数を指定します。
        Me.sprKamoku_Sheet1.ColumnCount = 1
        '行数を指定します。
        Me.sprKamoku_Sheet1.RowCount = 7
        Me.sprKamoku_Sheet1.AllowGroup = True
        Me.sprKamoku_Sheet1.ColumnHeader.Visible = False
        Me.sprKamoku_Sheet1.Models = CType(resources.GetObject("sprKamoku_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprKamoku_Sheet1.RestrictColumns = True
        Me.sprKamoku_Sheet1.RestrictRows = True
        Me.sprKamoku_Sheet1.RowHeader.Visible = False
        Me.sprKamoku_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(379, 234)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(47, 43)
        Me.btnDown.TabIndex = 7
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(379, 151)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(47, 43)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'lblParent
        '
        Me.lblParent.AutoSize = True
        Me.lblParent.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblParent.Location = New System.Drawing.Point(184, 109)
        Me.lblParent.Name = "lblParent"
        Me.lblParent.Size = New System.Drawing.Size(58, 15)
        Me.lblParent.TabIndex = 17
        Me.lblParent.Text = "科目１"
        Me.lblParent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(113, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "親科目："
        '
        'F_Kamoku2Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 514)
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_Kamoku2Edit"
        Me.Text = "子科目の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.朱色
        Me.TitleString = "子科目の設定"
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        CType(Me.sprKamoku, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprKamoku_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents lblParent As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnDown As ComControl.ComButton
    Friend WithEvents btnUp As ComControl.ComButton
    Friend WithEvents sprKamoku As Kamoku2Spread
    Friend WithEvents sprKamoku_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
End Class

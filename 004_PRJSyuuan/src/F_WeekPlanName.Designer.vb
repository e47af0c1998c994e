<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WeekPlanName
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
        Dim defaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim defaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WeekPlanName))
        Dim defaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim defaultScrollBarRenderer4 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.sprWeekPlanName2 = New ComSpread.ComSpread()
        Me.sprWeekPlanName2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprWeekPlanName = New ComSpread.ComSpread()
        Me.sprWeekPlanName_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cmbNen = New ComControl.ComHimaNenCombo()
        Dim inputMap1 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim inputMap2 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim inputMap3 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Dim inputMap4 As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        CType(Me.sprWeekPlanName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWeekPlanName2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWeekPlanName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprWeekPlanName_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 506)
        Me.pnlBottom.Size = New System.Drawing.Size(568, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(150, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(304, 16)
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.sprWeekPlanName2)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Controls.Add(Me.sprWeekPlanName)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(568, 462)
        Me.ComHimaSubPanel1.TabIndex = 0
        '
        'sprWeekPlanName2
        '
        Me.sprWeekPlanName2.AccessibleDescription = "sprWeekPlanName2, Sheet1, Row 0, Column 0, 時間割１４"
        Me.sprWeekPlanName2.AllowColumnMoveMultiple = True
        Me.sprWeekPlanName2.AllowRowMoveMultiple = True
        Me.sprWeekPlanName2.AllowUserToTouchZoom = False
        Me.sprWeekPlanName2.AllowUserZoom = False
        Me.sprWeekPlanName2.BackColor = System.Drawing.Color.LightYellow
        Me.sprWeekPlanName2.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.sprWeekPlanName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprWeekPlanName2.CellModified = False
        Me.sprWeekPlanName2.ClipboardPasteFlg = True
        Me.sprWeekPlanName2.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprWeekPlanName2.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprWeekPlanName2.EditCell = Nothing
        Me.sprWeekPlanName2.EditModePermanent = True
        Me.sprWeekPlanName2.EditModeReplace = True
        Me.sprWeekPlanName2.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprWeekPlanName2.EnterMove = True
        Me.sprWeekPlanName2.ExcelPaste = False
        Me.sprWeekPlanName2.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.sprWeekPlanName2.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.sprWeekPlanName2.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprWeekPlanName2.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprWeekPlanName2.HorizontalScrollBar.Name = ""
        Me.sprWeekPlanName2.HorizontalScrollBar.Renderer = defaultScrollBarRenderer1
        Me.sprWeekPlanName2.HorizontalScrollBar.TabIndex = 0
        Me.sprWeekPlanName2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprWeekPlanName2.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprWeekPlanName2.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprWeekPlanName2.Location = New System.Drawing.Point(295, 119)
        Me.sprWeekPlanName2.MoveCellAction = ComSpread.ComSpread.カーソル方向.通常
        Me.sprWeekPlanName2.Name = "sprWeekPlanName2"
        Me.sprWeekPlanName2.PairSpread = Nothing
        Me.sprWeekPlanName2.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.sprWeekPlanName2.PasteFromExcel = False
        Me.sprWeekPlanName2.PasteNextSpread = Nothing
        Me.sprWeekPlanName2.RetainSelectionBlock = False
        Me.sprWeekPlanName2.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprWeekPlanName2.ScrollBarControl = True
        Me.sprWeekPlanName2.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.sprWeekPlanName2.SetContextMenu = True
        Me.sprWeekPlanName2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWeekPlanName2_Sheet1})
        Me.sprWeekPlanName2.ShowGrippersInEditingStatus = False
        Me.sprWeekPlanName2.Size = New System.Drawing.Size(250, 290)
        Me.sprWeekPlanName2.SubjectWordWrapEndRow = Nothing
        Me.sprWeekPlanName2.SubjectWordWrapPairMoveRow = -1
        Me.sprWeekPlanName2.SubjectWordWrapStaRow = Nothing
        Me.sprWeekPlanName2.TabIndex = 2
        Me.sprWeekPlanName2.TabKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprWeekPlanName2.TangenWordWrapEndColumn = Nothing
        Me.sprWeekPlanName2.TangenWordWrapStaColumn = Nothing
        Me.sprWeekPlanName2.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.sprWeekPlanName2.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprWeekPlanName2.VerticalScrollBar.Name = ""
        Me.sprWeekPlanName2.VerticalScrollBar.Renderer = defaultScrollBarRenderer2
        Me.sprWeekPlanName2.VerticalScrollBar.TabIndex = 1
        Me.sprWeekPlanName2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        inputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.sprWeekPlanName2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap1)
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        inputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        Me.sprWeekPlanName2.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap2)
        '
        'sprWeekPlanName2_Sheet1
        '
        Me.sprWeekPlanName2_Sheet1.Reset()
        Me.sprWeekPlanName2_Sheet1.SheetName = "Sheet1"
        Me.sprWeekPlanName2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprWeekPlanName2_Sheet1.ColumnCount = 2
        Me.sprWeekPlanName2_Sheet1.RowCount = 12
        Me.sprWeekPlanName2_Sheet1.AllowGroup = True
        Me.sprWeekPlanName2_Sheet1.ColumnHeader.Visible = False
        Me.sprWeekPlanName2_Sheet1.Models = CType(resources.GetObject("sprWeekPlanName2_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprWeekPlanName2_Sheet1.RestrictColumns = True
        Me.sprWeekPlanName2_Sheet1.RestrictRows = True
        Me.sprWeekPlanName2_Sheet1.RowHeader.Visible = False
        Me.sprWeekPlanName2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(21, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(370, 92)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "番号ごとに時間割の名称を設定できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（未設定時は「時間割○○」と表示さ" & _
    "れます）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "各時間割の期間が重複した場合に表示される時間割は" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "元の番号が後のもの" & _
    "になります。"
        '
        'sprWeekPlanName
        '
        Me.sprWeekPlanName.AccessibleDescription = "sprWeekPlanName, Sheet1, Row 0, Column 0, 時間割１"
        Me.sprWeekPlanName.AllowColumnMoveMultiple = True
        Me.sprWeekPlanName.AllowRowMoveMultiple = True
        Me.sprWeekPlanName.AllowUserToTouchZoom = False
        Me.sprWeekPlanName.AllowUserZoom = False
        Me.sprWeekPlanName.BackColor = System.Drawing.Color.LightYellow
        Me.sprWeekPlanName.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.sprWeekPlanName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprWeekPlanName.CellModified = False
        Me.sprWeekPlanName.ClipboardPasteFlg = True
        Me.sprWeekPlanName.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprWeekPlanName.DownKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprWeekPlanName.EditCell = Nothing
        Me.sprWeekPlanName.EditModePermanent = True
        Me.sprWeekPlanName.EditModeReplace = True
        Me.sprWeekPlanName.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprWeekPlanName.EnterMove = True
        Me.sprWeekPlanName.ExcelPaste = False
        Me.sprWeekPlanName.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.なし
        Me.sprWeekPlanName.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.なし
        Me.sprWeekPlanName.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprWeekPlanName.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprWeekPlanName.HorizontalScrollBar.Name = ""
        Me.sprWeekPlanName.HorizontalScrollBar.Renderer = defaultScrollBarRenderer3
        Me.sprWeekPlanName.HorizontalScrollBar.TabIndex = 0
        Me.sprWeekPlanName.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprWeekPlanName.LastExecActionH = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprWeekPlanName.LastExecActionV = ComSpread.ComSpread.最終セルアクション.なし
        Me.sprWeekPlanName.Location = New System.Drawing.Point(23, 119)
        Me.sprWeekPlanName.MoveCellAction = ComSpread.ComSpread.カーソル方向.通常
        Me.sprWeekPlanName.Name = "sprWeekPlanName"
        Me.sprWeekPlanName.PairSpread = Nothing
        Me.sprWeekPlanName.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Both
        Me.sprWeekPlanName.PasteFromExcel = False
        Me.sprWeekPlanName.PasteNextSpread = Nothing
        Me.sprWeekPlanName.RetainSelectionBlock = False
        Me.sprWeekPlanName.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprWeekPlanName.ScrollBarControl = True
        Me.sprWeekPlanName.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Vertical
        Me.sprWeekPlanName.SetContextMenu = True
        Me.sprWeekPlanName.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprWeekPlanName_Sheet1})
        Me.sprWeekPlanName.ShowGrippersInEditingStatus = False
        Me.sprWeekPlanName.Size = New System.Drawing.Size(250, 314)
        Me.sprWeekPlanName.SubjectWordWrapEndRow = Nothing
        Me.sprWeekPlanName.SubjectWordWrapPairMoveRow = -1
        Me.sprWeekPlanName.SubjectWordWrapStaRow = Nothing
        Me.sprWeekPlanName.TabIndex = 1
        Me.sprWeekPlanName.TabKeyAction = ComSpread.ComSpread.移動方向.下
        Me.sprWeekPlanName.TangenWordWrapEndColumn = Nothing
        Me.sprWeekPlanName.TangenWordWrapStaColumn = Nothing
        Me.sprWeekPlanName.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.sprWeekPlanName.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprWeekPlanName.VerticalScrollBar.Name = ""
        Me.sprWeekPlanName.VerticalScrollBar.Renderer = defaultScrollBarRenderer4
        Me.sprWeekPlanName.VerticalScrollBar.TabIndex = 1
        Me.sprWeekPlanName.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        inputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.sprWeekPlanName.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap3)
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        inputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        Me.sprWeekPlanName.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, inputMap4)
        '
        'sprWeekPlanName_Sheet1
        '
        Me.sprWeekPlanName_Sheet1.Reset()
        Me.sprWeekPlanName_Sheet1.SheetName = "Sheet1"
        Me.sprWeekPlanName_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprWeekPlanName_Sheet1.ColumnCount = 2
        Me.sprWeekPlanName_Sheet1.RowCount = 13
        Me.sprWeekPlanName_Sheet1.AllowGroup = True
        Me.sprWeekPlanName_Sheet1.ColumnHeader.Visible = False
        Me.sprWeekPlanName_Sheet1.Models = CType(resources.GetObject("sprWeekPlanName_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprWeekPlanName_Sheet1.RestrictColumns = True
        Me.sprWeekPlanName_Sheet1.RestrictRows = True
        Me.sprWeekPlanName_Sheet1.RowHeader.Visible = False
        Me.sprWeekPlanName_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'cmbNen
        '
        Me.cmbNen.BackColor = System.Drawing.Color.Transparent
        Me.cmbNen.BorderColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.cmbNen.BorderWidth = 2
        Me.cmbNen.DisplayItems = 12
        Me.cmbNen.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cmbNen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.cmbNen.Location = New System.Drawing.Point(220, 3)
        Me.cmbNen.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Radius = 10
        Me.cmbNen.SelectedIndex = -1
        Me.cmbNen.SelectedItem = Nothing
        Me.cmbNen.SelectedValue = -1
        Me.cmbNen.Size = New System.Drawing.Size(77, 33)
        Me.cmbNen.TabIndex = 3
        Me.cmbNen.TabStop = False
        Me.cmbNen.Visible = False
        '
        'F_WeekPlanName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 573)
        Me.Controls.Add(Me.cmbNen)
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_WeekPlanName"
        Me.Text = "時間割の名称の設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.緑
        Me.TitleString = "時間割の名称の設定"
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.cmbNen, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        CType(Me.sprWeekPlanName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWeekPlanName2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWeekPlanName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprWeekPlanName_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents sprWeekPlanName As ComSpread.ComSpread
    Friend WithEvents sprWeekPlanName_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprWeekPlanName2 As ComSpread.ComSpread
    Friend WithEvents sprWeekPlanName2_Sheet1 As FarPoint.Win.Spread.SheetView
    Public WithEvents cmbNen As ComControl.ComHimaNenCombo
End Class

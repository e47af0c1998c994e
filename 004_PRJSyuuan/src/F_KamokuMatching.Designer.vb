<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KamokuMatching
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
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KamokuMatching))
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap3 As FarPoint.Win.Spread.InputMap
        Dim InputMap4 As FarPoint.Win.Spread.InputMap
        Dim InputMap5 As FarPoint.Win.Spread.InputMap
        Dim InputMap6 As FarPoint.Win.Spread.InputMap
        Me.sprZenko = New PRJ_Syuuan.MatchingSpread
        Me.sprZenko_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.sprGakutan = New PRJ_Syuuan.MatchingSpread
        Me.sprGakutan_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Label1 = New System.Windows.Forms.Label
        Me.sprResult = New PRJ_Syuuan.MatchingSpread
        Me.sprResult_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.ComHimaPicture1 = New ComControl.ComHimaPicture
        InputMap1 = New FarPoint.Win.Spread.InputMap
        InputMap2 = New FarPoint.Win.Spread.InputMap
        InputMap3 = New FarPoint.Win.Spread.InputMap
        InputMap4 = New FarPoint.Win.Spread.InputMap
        InputMap5 = New FarPoint.Win.Spread.InputMap
        InputMap6 = New FarPoint.Win.Spread.InputMap
        Me.pnlBottom.SuspendLayout()
        CType(Me.sprZenko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprZenko_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprGakutan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprGakutan_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprResult_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 661)
        Me.pnlBottom.Size = New System.Drawing.Size(1158, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(446, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(599, 16)
        '
        'sprZenko
        '
        Me.sprZenko.AccessibleDescription = ""
        Me.sprZenko.CellModified = False
        Me.sprZenko.ClipboardPasteFlg = True
        Me.sprZenko.EditCell = Nothing
        Me.sprZenko.EnterMove = True
        Me.sprZenko.ExcelPaste = False
        Me.sprZenko.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ターゲットへ
        Me.sprZenko.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ターゲットへ
        Me.sprZenko.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprZenko.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprZenko.HorizontalScrollBar.Name = ""
        Me.sprZenko.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprZenko.HorizontalScrollBar.TabIndex = 0
        Me.sprZenko.LastExecActionH = ComSpread.ComSpread.最終セルアクション.移動しない
        Me.sprZenko.LastExecActionV = ComSpread.ComSpread.最終セルアクション.移動しない
        Me.sprZenko.Location = New System.Drawing.Point(28, 183)
        Me.sprZenko.MoveCellAction = ComSpread.ComSpread.カーソル方向.Down
        Me.sprZenko.Name = "sprZenko"
        Me.sprZenko.P_DST = Nothing
        Me.sprZenko.P_RESULT = Nothing
        Me.sprZenko.P_SRC = Nothing
        Me.sprZenko.PairSpread = Nothing
        Me.sprZenko.PasteFromExcel = False
        Me.sprZenko.PasteNextSpread = Nothing
        Me.sprZenko.ScrollBarControl = True
        Me.sprZenko.SetContextMenu = True
        Me.sprZenko.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprZenko_Sheet1})
        Me.sprZenko.Size = New System.Drawing.Size(340, 458)
        Me.sprZenko.SubjectWordWrapEndRow = Nothing
        Me.sprZenko.SubjectWordWrapPairMoveRow = -1
        Me.sprZenko.SubjectWordWrapStaRow = Nothing
        Me.sprZenko.TabIndex = 1
        Me.sprZenko.TangenWordWrapEndColumn = Nothing
        Me.sprZenko.TangenWordWrapStaColumn = Nothing
        Me.sprZenko.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprZenko.VerticalScrollBar.Name = ""
        Me.sprZenko.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprZenko.VerticalScrollBar.TabIndex = 1
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprZenko.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprZenko.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        '
        'sprZenko_Sheet1
        '
        Me.sprZenko_Sheet1.Reset()
        Me.sprZenko_Sheet1.SheetName = "Sheet1"
        '
        'sprGakutan
        '
        Me.sprGakutan.AccessibleDescription = ""
        Me.sprGakutan.CellModified = False
        Me.sprGakutan.ClipboardPasteFlg = True
        Me.sprGakutan.EditCell = Nothing
        Me.sprGakutan.EnterMove = True
        Me.sprGakutan.ExcelPaste = False
        Me.sprGakutan.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ターゲットへ
        Me.sprGakutan.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ターゲットへ
        Me.sprGakutan.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprGakutan.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprGakutan.HorizontalScrollBar.Name = ""
        Me.sprGakutan.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprGakutan.HorizontalScrollBar.TabIndex = 0
        Me.sprGakutan.LastExecActionH = ComSpread.ComSpread.最終セルアクション.移動しない
        Me.sprGakutan.LastExecActionV = ComSpread.ComSpread.最終セルアクション.移動しない
        Me.sprGakutan.Location = New System.Drawing.Point(377, 183)
        Me.sprGakutan.MoveCellAction = ComSpread.ComSpread.カーソル方向.Down
        Me.sprGakutan.Name = "sprGakutan"
        Me.sprGakutan.P_DST = Nothing
        Me.sprGakutan.P_RESULT = Nothing
        Me.sprGakutan.P_SRC = Nothing
        Me.sprGakutan.PairSpread = Nothing
        Me.sprGakutan.PasteFromExcel = False
        Me.sprGakutan.PasteNextSpread = Nothing
        Me.sprGakutan.ScrollBarControl = True
        Me.sprGakutan.SetContextMenu = True
        Me.sprGakutan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprGakutan_Sheet1})
        Me.sprGakutan.Size = New System.Drawing.Size(400, 458)
        Me.sprGakutan.SubjectWordWrapEndRow = Nothing
        Me.sprGakutan.SubjectWordWrapPairMoveRow = -1
        Me.sprGakutan.SubjectWordWrapStaRow = Nothing
        Me.sprGakutan.TabIndex = 2
        Me.sprGakutan.TangenWordWrapEndColumn = Nothing
        Me.sprGakutan.TangenWordWrapStaColumn = Nothing
        Me.sprGakutan.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprGakutan.VerticalScrollBar.Name = ""
        Me.sprGakutan.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprGakutan.VerticalScrollBar.TabIndex = 1
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap3.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprGakutan.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap3)
        InputMap4.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprGakutan.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap4)
        '
        'sprGakutan_Sheet1
        '
        Me.sprGakutan_Sheet1.Reset()
        Me.sprGakutan_Sheet1.SheetName = "Sheet1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(24, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(986, 96)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'sprResult
        '
        Me.sprResult.AccessibleDescription = ""
        Me.sprResult.CellModified = False
        Me.sprResult.ClipboardPasteFlg = True
        Me.sprResult.EditCell = Nothing
        Me.sprResult.EnterMove = True
        Me.sprResult.ExcelPaste = False
        Me.sprResult.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.ターゲットへ
        Me.sprResult.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.ターゲットへ
        Me.sprResult.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.sprResult.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprResult.HorizontalScrollBar.Name = ""
        Me.sprResult.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprResult.HorizontalScrollBar.TabIndex = 0
        Me.sprResult.LastExecActionH = ComSpread.ComSpread.最終セルアクション.移動しない
        Me.sprResult.LastExecActionV = ComSpread.ComSpread.最終セルアクション.移動しない
        Me.sprResult.Location = New System.Drawing.Point(831, 183)
        Me.sprResult.MoveCellAction = ComSpread.ComSpread.カーソル方向.Down
        Me.sprResult.Name = "sprResult"
        Me.sprResult.P_DST = Nothing
        Me.sprResult.P_RESULT = Nothing
        Me.sprResult.P_SRC = Nothing
        Me.sprResult.PairSpread = Nothing
        Me.sprResult.PasteFromExcel = False
        Me.sprResult.PasteNextSpread = Nothing
        Me.sprResult.ScrollBarControl = True
        Me.sprResult.SetContextMenu = True
        Me.sprResult.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprResult_Sheet1})
        Me.sprResult.Size = New System.Drawing.Size(340, 458)
        Me.sprResult.SubjectWordWrapEndRow = Nothing
        Me.sprResult.SubjectWordWrapPairMoveRow = -1
        Me.sprResult.SubjectWordWrapStaRow = Nothing
        Me.sprResult.TabIndex = 1
        Me.sprResult.TangenWordWrapEndColumn = Nothing
        Me.sprResult.TangenWordWrapStaColumn = Nothing
        Me.sprResult.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprResult.VerticalScrollBar.Name = ""
        Me.sprResult.VerticalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprResult.VerticalScrollBar.TabIndex = 1
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        InputMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprResult.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap5)
        InputMap6.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), "CustomUndoAction")
        Me.sprResult.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap6)
        '
        'sprResult_Sheet1
        '
        Me.sprResult_Sheet1.Reset()
        Me.sprResult_Sheet1.SheetName = "Sheet1"
        '
        'ComHimaPicture1
        '
        Me.ComHimaPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture1.FontSize = 9.0!
        Me.ComHimaPicture1.ImageName = "G_エリア分け三角"
        Me.ComHimaPicture1.Location = New System.Drawing.Point(792, 407)
        Me.ComHimaPicture1.Name = "ComHimaPicture1"
        Me.ComHimaPicture1.Size = New System.Drawing.Size(21, 61)
        Me.ComHimaPicture1.TabIndex = 4
        Me.ComHimaPicture1.TabStop = False
        '
        'F_KamokuMatching
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 728)
        Me.Controls.Add(Me.ComHimaPicture1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.sprGakutan)
        Me.Controls.Add(Me.sprResult)
        Me.Controls.Add(Me.sprZenko)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_KamokuMatching"
        Me.Text = "科目のマッチング"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.水色
        Me.TitleString = "科目のマッチング"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.sprZenko, 0)
        Me.Controls.SetChildIndex(Me.sprResult, 0)
        Me.Controls.SetChildIndex(Me.sprGakutan, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.ComHimaPicture1, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.sprZenko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprZenko_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprGakutan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprGakutan_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprResult_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sprZenko As MatchingSpread
    Friend WithEvents sprZenko_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents sprGakutan As MatchingSpread
    Friend WithEvents sprGakutan_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sprResult As MatchingSpread
    Friend WithEvents sprResult_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents ComHimaPicture1 As ComControl.ComHimaPicture
End Class
